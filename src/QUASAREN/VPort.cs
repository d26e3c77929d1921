/*
 * Draws one port of a device tile and lets the user wire ports together by dragging. The port's
 * size follows the DeviceView setting, its colour and tooltip follow the port's status values, and
 * its context menu offers the mode commands for its port type plus properties and statistics. Its
 * Position is bound to the owning device's Position. Each change there, or a resize of the device,
 * raises Centre so listeners can reread the port's current centre. Dropping one port on another of
 * the same type with a different parent connects the two Port objects to each other.
 */
using System;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Data;
using System.Windows.Input;
using System.Windows.Media;
using System.ComponentModel;
using System.Runtime.CompilerServices;
using QUASAREN.Dialogs.Settings;

namespace QUASAREN
{
	/// <summary>
	/// Interaction logic for VPort.xaml
	/// </summary>
	public partial class VPort : UserControl, INotifyPropertyChanged
	{
		/// <summary>
		/// Last Position of the owning device, copied here by OnPositionChanged; the Centre getter
		/// adds the port's offset inside the device to it.
		/// </summary>
		private Point centre;
		public Port Port { get; private set; }
		public PortType Type { get { return Port.Type; } }
		public VisualObject VDevice { get; private set; }

		#region Visual Implementation

		public event PropertyChangedEventHandler PropertyChanged;
		public Point Centre
		{
			get
			{
				// Maps the port's own midpoint into the device's coordinates. For example, a 20×20
				// port whose top-left sits at (30,10) inside a device at (100,50) gives tr (40,20)
				// and Centre (140,70).
				Point tr = TranslatePoint(new Point(Width / 2, Height / 2), VDevice);
				return new Point(centre.X + tr.X, centre.Y + tr.Y);
			}
			// Raises PropertyChanged only on a real change. The offset part of the getter is not
			// stored, so a layout change inside the device needs its own notice, such as the
			// SizeChanged handler.
			set { if (centre != value) { centre = value; OnPropertyChanged("Centre"); } }
		}
		protected void OnPropertyChanged(String name)
		{
			if (PropertyChanged != null)
				PropertyChanged(this, new PropertyChangedEventArgs(name));
		}
		#endregion

		public static DependencyProperty ViewProperty;
		public DeviceView View
		{
			get { return (DeviceView)GetValue(ViewProperty); }
			set { SetValue(ViewProperty, value); }
		}
		public static DependencyProperty PositionProperty;
		public Point Position
		{
			get { return (Point)GetValue(PositionProperty); }
			set { SetValue(PositionProperty, value); }
		}
		
		#region Initialization
		public VPort()
		{
			InitializeComponent();
		}
		/// <summary>
		/// Binds Position to the device's Position so the port follows the device as it moves;
		/// without this binding, Centre keeps the old device location.
		/// </summary>
		public VPort(VisualObject parent) : this()
		{
			VDevice = parent;
			var binding = new Binding()
			{
				Source = VDevice,
				Path = new PropertyPath("Position")
			};
			SetBinding(PositionProperty, binding);
			// Resizing the device can move the port inside it, so listeners are told to reread
			// Centre even though the stored centre is unchanged.
			VDevice.SizeChanged += (sender, e) => { OnPropertyChanged("Centre"); };
		}

		public VPort(VisualDevice visualDevice, Port port) : this(visualDevice)
		{
			// Port must be set before InitializeBinding, which reads Port.pStatus and
			// Port.pTextStatus.
			this.Port = port;
			txtNumber.Text = port.Number.ToString();

			InitializeBinding();

			// Any type other than Ethernet is labelled and given menus as E1.
			if (port.Type == PortType.Ethernet)
			{
				txtType.Text = "ETH";
				InitializeMenuEthernet();
			}
			else
			{
				txtType.Text = "E1";
				InitializeMenuE1();
			}

			portContextMenu.Items.Add(new MenuItem() { Command = Commands.Properties, CommandTarget = this });
			portContextMenu.Items.Add(new MenuItem() { Command = Commands.PortStats, CommandTarget = this });

			// Ports on devices that are not a Mux get no visible context menu; the double-click
			// and menu dialogs also require a Mux.
			if (!(visualDevice.device is Mux))
				portContextMenu.Visibility = Visibility.Hidden;
		}

		/// <summary>
		/// An E1 port shown in an STM1 block: it belongs to the device tile like its other ports.
		/// </summary>
		public VPort(VisualDevice visualDevice, E1Port port, VPort vPort, VisualSTM1Block block) : this(visualDevice, port)
		{
		}

		private void InitializeMenuEthernet()
		{
			portContextMenu.Items.Add(new MenuItem() { Command = Commands.EthernetModePowerDown, CommandTarget = this });
			portContextMenu.Items.Add(new MenuItem() { Command = Commands.EthernetModeTrunk, CommandTarget = this });
			portContextMenu.Items.Add(new MenuItem() { Command = Commands.EthernetModeMulti, CommandTarget = this });
			portContextMenu.Items.Add(new MenuItem() { Command = Commands.EthernetModeAccess, CommandTarget = this });
			portContextMenu.Items.Add(new MenuItem() { Command = Commands.EthernetModeQinQ, CommandTarget = this });
		}
		private void InitializeMenuE1()
		{
			portContextMenu.Items.Add(new MenuItem() { Command = Commands.E1ModePowerDown, CommandTarget = this });
			portContextMenu.Items.Add(new MenuItem() { Command = Commands.E1ModeListen, CommandTarget = this });
			portContextMenu.Items.Add(new MenuItem() { Command = Commands.E1ModeTest, CommandTarget = this });
			portContextMenu.Items.Add(new MenuItem() { Command = Commands.E1ModeLocalLoop, CommandTarget = this });
		}
		private void InitializeBinding()
		{
			// View follows the app-wide DeviceView setting, so changing that setting resizes every
			// port through OnViewChanged.
			var binding = new Binding()
			{
				Source = QUASAREN.Properties.Settings.Default,
				Path = new PropertyPath("DeviceView")
			};
			SetBinding(ViewProperty, binding);
			// The status value is turned into the border's background brush by the converter that
			// the status object supplies.
			binding = new Binding()
			{
				Source = Port.pStatus,
				Path = new PropertyPath("CurrentValue"),
				Converter = Port.pStatus.Converter
			};
			portBorder.SetBinding(Border.BackgroundProperty, binding);
			binding = new Binding()
			{
				Source = Port.pTextStatus,
				Path = new PropertyPath("CurrentValue")
			};
			toolTip.SetBinding(TextBlock.TextProperty, binding);
		}
		#endregion

		static VPort()
		{
			ViewProperty = DependencyProperty.Register("View", typeof(DeviceView), typeof(VPort),
				new PropertyMetadata(DeviceView.Normal, new PropertyChangedCallback(OnViewChanged)));
			// No default value is given, so Position starts at (0,0) until the binding to the
			// device supplies one.
			PositionProperty = DependencyProperty.Register("Position", typeof(Point), typeof(VPort),
				new PropertyMetadata(new PropertyChangedCallback(OnPositionChanged)));
		}

		private static void OnPositionChanged(DependencyObject d, DependencyPropertyChangedEventArgs e)
		{
			var vPort = (VPort)d;
			vPort.Centre = (Point)e.NewValue;
		}

		/// <summary>
		/// WPF calls this only when the effective value changes, so a bound setting equal to the
		/// Normal default triggers no resizing here. Small shrinks the port to 5 and hides it,
		/// Normal uses 20 with font 7, and Big uses 30 with font 10; other values change nothing.
		/// </summary>
		private static void OnViewChanged(DependencyObject d, DependencyPropertyChangedEventArgs e)
		{
			var vport = (VPort)d;
			switch ((DeviceView)e.NewValue)
			{
				case DeviceView.Small:
					vport.Height = vport.Width = 5;
					vport.Visibility = Visibility.Hidden;
					break;
				case DeviceView.Normal:
					vport.FontSize = 7;
					vport.Height = vport.Width = 20;
					vport.Visibility = Visibility.Visible;
					break;
				case DeviceView.Big:
					vport.FontSize = 10;
					vport.Height = vport.Width = 30;
					vport.Visibility = Visibility.Visible;
					break;
			}
		}

		#region VPortEvents
		private void VPort_MouseLeftButtonDown(object sender, MouseButtonEventArgs e)
		{
			// Marking the event handled keeps ordinary handlers on ancestor elements from also
			// running. The drag carries this VPort as its data and allows only Link.
			e.Handled = true;
			DragDrop.DoDragDrop(this, this, DragDropEffects.Link);
		}
		private void VPort_Drop(object sender, DragEventArgs e)
		{
			if (e.Data.GetDataPresent(typeof(VPort)))
			{
				VPort sourceport = (VPort)e.Data.GetData(typeof(VPort));
				if (sourceport != this)
				{
					// A link connects both Port objects to each other, one call per direction.
					if (e.Effects == DragDropEffects.Link)
					{
						Port.ConnectTo(sourceport.Port);
						sourceport.Port.ConnectTo(Port);
					}
					else if (e.Effects == DragDropEffects.Move)
						sourceport.Port.SwitchToMode(PortMode.PowerDown);
				}
			}
		}
		private void VPort_DragOver(object sender, DragEventArgs e)
		{
			if (e.Data.GetDataPresent(typeof(VPort)))
			{
				VPort sourceport = (VPort)e.Data.GetData(typeof(VPort));
				// Linking is allowed only between ports of the same type whose parent elements
				// differ, which also rules out dropping a port on itself or on a sibling. Data
				// that is not a VPort leaves Effects as it was.
				if ((sourceport.Type == Type) && (sourceport.Parent != Parent))
					e.Effects = DragDropEffects.Link;
				else
					e.Effects = DragDropEffects.None;
			}
		}
		private void VPort_MouseDoubleClick(object sender, MouseButtonEventArgs e)
		{
			// A double-click opens the device dialog on its settings page; non-Mux devices get
			// nothing.
			var mux = Port.Device as Mux;
			if (mux != null)
				new DevicePropertiesDialog(mux, Port, PropertiesMode.Settings).ShowDialog();
		}

		#endregion

		#region Menu Below
		/// <summary>
		/// Each mode command below maps to one PortMode; the E1 and Ethernet power-down commands do
		/// the same thing.
		/// </summary>
		private void E1ModePowerDown_Executed(object sender, ExecutedRoutedEventArgs e)
		{
			Port.SwitchToMode(PortMode.PowerDown);
		}
		private void E1ModeListen_Executed(object sender, ExecutedRoutedEventArgs e)
		{
			Port.SwitchToMode(PortMode.Listen);
		}
		private void E1ModeTest_Executed(object sender, ExecutedRoutedEventArgs e)
		{
			Port.SwitchToMode(PortMode.Test);
		}
		private void E1ModeLocalLoop_Executed(object sender, ExecutedRoutedEventArgs e)
		{
			Port.SwitchToMode(PortMode.LocalLoop);
		}

		private void EthernetModePowerDown_Executed(object sender, ExecutedRoutedEventArgs e)
		{
			Port.SwitchToMode(PortMode.PowerDown);
		}
		private void EthernetModeTrunk_Executed(object sender, ExecutedRoutedEventArgs e)
		{
			Port.SwitchToMode(PortMode.Trunk);
		}
		private void EthernetModeMulti_Executed(object sender, ExecutedRoutedEventArgs e)
		{
			Port.SwitchToMode(PortMode.Multi);
		}
		private void EthernetModeAccess_Executed(object sender, ExecutedRoutedEventArgs e)
		{
			Port.SwitchToMode(PortMode.Access);
		}
		private void EthernetModeQinQ_Executed(object sender, ExecutedRoutedEventArgs e)
		{
			Port.SwitchToMode(PortMode.QinQ);
		}
		private void PortStats_Executed(object sender, ExecutedRoutedEventArgs e)
		{
			// Opens the same dialog as Properties, but on its statistics page.
			var mux = Port.Device as Mux;
			if (mux != null)
				new DevicePropertiesDialog(mux, Port, PropertiesMode.Statistics).ShowDialog();
		}
		private void Properties_Executed(object sender, ExecutedRoutedEventArgs e)
		{
			var mux = Port.Device as Mux;
			if (mux != null)
				new DevicePropertiesDialog(mux, Port, PropertiesMode.Settings).ShowDialog();
		}

		#endregion
	}
}
