/*
 * A WPF integer spin control whose Value is kept inside Minimum..Maximum by coercion, raising
 * ValueChanged with the old and new values whenever the effective Value changes. Up, Down, Page Up
 * and Page Down and the mouse wheel step Value by Increment. Typed text that does not parse as an
 * int is replaced by the current Value. Changing Minimum re-coerces Maximum and then Value, so the
 * range stays ordered.
 */
using System.Linq;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;

namespace QUASAREN.Dialogs
{
	public partial class NumericUpDown : UserControl
	{
		/// <summary>
		/// Caret position restored after invalid text is reverted; it holds the offset of the last
		/// edit not at position 0.
		/// </summary>
		int _caretIndex;

		#region dependency properties

		/// <summary>
		/// Value is clamped by ValueCoerce; with Minimum 0 and Maximum 100, setting 150 stores 100.
		/// </summary>
		public static DependencyProperty ValueProperty = DependencyProperty.Register( "Value", typeof(int), typeof(NumericUpDown), new PropertyMetadata( 0, ValuePropertyChanged, ValueCoerce ) );
		public static DependencyProperty MinimumProperty = DependencyProperty.Register( "Minimum", typeof(int), typeof(NumericUpDown), new PropertyMetadata( 0, new PropertyChangedCallback( MinimumChanged ) ) );
		/// <summary>
		/// Maximum is coerced up to Minimum, so Minimum 10 with Maximum 5 gives an effective
		/// Maximum of 10.
		/// </summary>
		public static DependencyProperty MaximumProperty = DependencyProperty.Register( "Maximum", typeof(int), typeof(NumericUpDown), new PropertyMetadata( 100, new PropertyChangedCallback( MaximumChanged ), MaximumCoerce ) );
		/// <summary>
		/// IncrementValidate rejects negative increments, so setting one throws.
		/// </summary>
		public static DependencyProperty IncrementProperty = DependencyProperty.Register( "Increment", typeof(int), typeof(NumericUpDown), new PropertyMetadata( 1 ), IncrementValidate );

		public int Value
		{
			get { return (int)GetValue( ValueProperty ); }
			set { SetValue( ValueProperty, value ); }
		}

		public int Minimum
		{
			get { return (int)GetValue( MinimumProperty ); }
			set { SetValue( MinimumProperty, value ); }
		}

		public int Maximum
		{
			get { return (int)GetValue( MaximumProperty ); }
			set { SetValue( MaximumProperty, value ); }
		}

		public int Increment
		{
			get { return (int)GetValue( IncrementProperty ); }
			set { SetValue( IncrementProperty, value ); }
		}

		#endregion

		#region event(s)

		public event IntValueEventHandler ValueChanged;
		/// <summary>
		/// Raised through ValuePropertyChanged, so it fires only when the coerced value differs; a
		/// step clamped at a bound raises nothing.
		/// </summary>
		protected void OnValueChanged( ValueEventArgs<int> e ) { if( ValueChanged != null ) ValueChanged( this, e ); }

		private void ChangeValue( int oldValue, int newValue )
		{
			var e = new ValueEventArgs<int>( oldValue, newValue );
			OnValueChanged( e );
		}

		#endregion

		public NumericUpDown()
		{
			InitializeComponent();
		}

		private static void ValuePropertyChanged( DependencyObject d, DependencyPropertyChangedEventArgs e )
		{
			var nud = (NumericUpDown)d;
			nud.ChangeValue( (int)e.OldValue, (int)e.NewValue );
		}

		private static object ValueCoerce( DependencyObject d, object value )
		{
			var nud = (NumericUpDown)d;
			var val = (int)value;

			if( val < nud.Minimum ) return nud.Minimum;
			if( val > nud.Maximum ) return nud.Maximum;
			return val;
		}

		private static void MinimumChanged( DependencyObject d, DependencyPropertyChangedEventArgs e )
		{
			var nud = (NumericUpDown)d;
			// Maximum is re-coerced first so that Value is then clamped against the updated
			// Maximum.
			nud.CoerceValue( MaximumProperty );
			nud.CoerceValue( ValueProperty );
		}

		private static object MaximumCoerce( DependencyObject d, object value )
		{
			var nud = (NumericUpDown)d;
			if( (int)value < nud.Minimum ) return nud.Minimum;
			return value;
		}

		private static void MaximumChanged( DependencyObject d, DependencyPropertyChangedEventArgs e )
		{
			var nud = (NumericUpDown)d;
			nud.CoerceValue( NumericUpDown.ValueProperty );
		}

		private static bool IncrementValidate( object value )
		{
			return (int)value >= 0;
		}

		private void OnPreviewKeyDown( object sender, KeyEventArgs e )
		{
			switch( e.Key ) {
			case Key.Prior:
			case Key.Up:
				// Steps past the range are clamped, e.g. Value 98 with Increment 5 and Maximum 100
				// gives 100.
				Value += Increment;
				e.Handled = true;
				break;
			case Key.Next:
			case Key.Down:
				Value -= Increment;
				e.Handled = true;
				break;
			case Key.Right:
				break;
			}
		}

		private void OnMouseWheel( object sender, MouseWheelEventArgs e )
		{
			// A delta of 0 or below steps down.
			if( e.Delta > 0 )
				Value += Increment;
			else
				Value -= Increment;
		}

		private void OnTextChanged( object sender, TextChangedEventArgs e )
		{
			var tb = (TextBox)sender;

			if( tb.Text == "" ) {
				// Clearing the box sets Value to 0, which coercion then moves into range.
				Value = 0;
				tb.Text = "";
				return;
			}

			// A lone minus sign is kept so a negative number can be typed.
			if( tb.Text == "-" ) return;

			var offset = e.Changes.First().Offset;
			// An edit at offset 0 keeps the previous caret position.
			if( offset != 0 ) _caretIndex = offset;

			int result;
			// Text that is not an int, e.g. "12a" or too many digits, is replaced with Value and
			// the caret put back.
			if( !int.TryParse( tb.Text, out result ) ) {
				tb.Text = Value.ToString();
				tb.CaretIndex = _caretIndex;
			}
		}

		private void OnLostFocus( object sender, RoutedEventArgs e )
		{
			var tb = (TextBox)sender;
			// Leaving the box shows the current Value again, e.g. a leftover "-" is replaced.
			tb.Text = Value.ToString();
		}
	}
}
