/*
 * Base control for items placed on the map. It stores a position and shows it by setting the left
 * and top margin, and it shows selection with border colour and stacking order. It starts a move
 * drag when pressed and hands delete commands to whatever handler was assigned to Deleted.
 */
using System;
using System.Collections.Generic;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;
using System.Windows.Media;
using System.ComponentModel;
using System.Runtime.CompilerServices;

namespace QUASAREN
{
	/// <summary>
	/// Interaction logic for VisualObject.xaml
	/// </summary>
	public partial class VisualObject : UserControl, IVisualObject
	{
		public static DependencyProperty IsSelectedProperty;
		public static DependencyProperty PositionProperty;
		public Point RegionPosition { get; set; }
		public VPort CentralPort { get; protected set; }

		/// <summary>
		/// Deleted is a public delegate field, not an event. Delete_Executed forwards the command's
		/// sender and arguments to it and does nothing when it is null.
		/// </summary>
		public ExecutedRoutedEventHandler Deleted;
		protected void Delete_Executed(object sender, ExecutedRoutedEventArgs e)
		{
			if (Deleted != null)
				Deleted(sender, e);
		}

		public VisualObject()
		{
			InitializeComponent();
		}
	

		#region Properties
		public string Title
		{
			get { return txtName.Text; }
		}
		#endregion

		#region Visual Implementation
		public event PropertyChangedEventHandler PropertyChanged;
		protected void OnPropertyChanged(String name)
		{
			if (PropertyChanged != null)
				PropertyChanged(this, new PropertyChangedEventArgs(name));
		}
		public bool IsSelected
		{
			get { return (bool)GetValue(IsSelectedProperty); }
			set { SetValue(IsSelectedProperty, value); }
		}
		public Point Position
		{
			get { return (Point)GetValue(PositionProperty); }
			set { SetValue(PositionProperty, value); }
		}
		static VisualObject()
		{
			IsSelectedProperty = DependencyProperty.Register("IsSelected", typeof(bool), typeof(VisualObject),
				new PropertyMetadata(false, new PropertyChangedCallback(OnSelectedChanged)));

			// The default position comes from GlobalConst. The callback does not run for a default
			// value, so Margin is not updated until Position first changes.
			PositionProperty = DependencyProperty.Register("Position", typeof(Point), typeof(VisualObject),
				new PropertyMetadata(new Point(GlobalConst.InitXPosition, GlobalConst.InitYPosition), new PropertyChangedCallback(OnPositionChanged)));
		}

		private static void OnPositionChanged(DependencyObject d, DependencyPropertyChangedEventArgs e)
		{
			var vDevice = (VisualObject)d;
			Point pos = (Point)e.NewValue;
			vDevice.Margin = new Thickness(pos.X, pos.Y, 0, 0);
			// Each position change raises PropertyChanged for INotifyPropertyChanged listeners and
			// marks the configuration as changed.
			vDevice.OnPropertyChanged("Position");
			App.Config.IsChanged = true;
		}
		private static void OnSelectedChanged(DependencyObject sender, DependencyPropertyChangedEventArgs e)
		{
			var visobj = (VisualObject)sender;
			if ((bool)e.NewValue)
			{
				visobj.border.BorderBrush = Brushes.Black;
				// A selected object gets a black border and ZIndex 1, so it sits above unselected
				// objects at 0.
				Panel.SetZIndex(visobj, 1);
			}
			else
			{
				visobj.border.BorderBrush = Brushes.Gray;
				Panel.SetZIndex(visobj, 0);
			}
		}
		#endregion

		public void VObject_MouseLeftButtonDown(object sender, MouseButtonEventArgs e)
		{
			e.Handled = true;
			IsSelected = true;
			// DoDragDrop returns only when the drag ends. The parent element is the drag source
			// and this object is the data, offered as a Move.
			DragDrop.DoDragDrop(Parent, this, DragDropEffects.Move);
		}

		public virtual void RemoveFrom(Canvas map)
		{
			map.Children.Remove(this);
		}

		public void VObject_MouseRightButtonDown(object sender, MouseButtonEventArgs e)
		{
			e.Handled = true;
			// A right click selects without starting a drag; neither mouse handler here clears
			// IsSelected.
			IsSelected = true;
		}
	}
}
