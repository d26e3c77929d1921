/*
 * Builds the on-screen element for one device: a two-row grid of port controls inside a
 * status-coloured border, with a context menu and an optional picture. Create picks the Mux or
 * plain-device constructor. Both chain to the private base constructor, which lays out 26 columns,
 * then add menus, bindings and ports in a fixed order, and trim columns that no port uses. The
 * View property follows the shared DeviceView setting; it resizes the port cells and shows the
 * device picture only in the small view. Region changes and several menu commands are passed on to
 * delegate fields set by the owner.
 */
using System;
using System.Collections.Generic;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Data;
using System.Windows.Media;
using System.Windows.Media.Imaging;
using System.Windows.Input;
using System.ComponentModel;
using System.Diagnostics;
using System.IO;

namespace QUASAREN {
    public class VisualDevice : VisualObject, INotifyPropertyChanged {
        /// <summary>
        /// Backing field for Region; assign through the property so the region menu items and the
        /// device's region name stay in step.
        /// </summary>
        private VRegion region;

        /// <summary>
        /// Set by the owner; the matching command handlers call them when set and do nothing when
        /// they are null.
        /// </summary>
        public ExecutedRoutedEventHandler AddToRegion;
        public ExecutedRoutedEventHandler RemoveFromRegion;
        public ExecutedRoutedEventHandler LposUpdate;

        /// <summary>
        /// Assigned once, by whichever constructor Create picked.
        /// </summary>
        public Device device           { get; private set; }
        /// <summary>
        /// Every port control made by InitializePorts or InitializeMuxPorts, in the order it was
        /// placed; the hidden CentralPort is not in it.
        /// </summary>
        public readonly List<VPort> ports = new List<VPort>();

        /// <summary>
        /// With no region, only the add item targets this device; once a region is set, only the
        /// remove item does. The device's region name becomes the region's TextName, or an empty
        /// string when the region is cleared.
        /// </summary>
        public VRegion Region {
            get {
                return region;
            }
            set {
                region = value;
                if (value == null) {
                   addToRegionMenuItem.CommandTarget = this;
                   removeFromRegionMenuItem.CommandTarget = null;
                   device.RegionName = "";
                } else {
                    addToRegionMenuItem.CommandTarget = null;
                    removeFromRegionMenuItem.CommandTarget = this;
                    device.RegionName = region.TextName;
                }
            }
        }

        /// <summary>
        /// InitializeBinding binds this to Properties.Settings.Default.DeviceView, so each device
        /// follows a change of that setting.
        /// </summary>
        public DeviceView View {
            get { return (DeviceView)GetValue(ViewProperty); }
            set { SetValue(ViewProperty, value); }
        }
        public static readonly DependencyProperty ViewProperty =
            DependencyProperty.Register("View", typeof(DeviceView), typeof(VisualDevice),
            new PropertyMetadata(DeviceView.Normal, OnViewChanged));

        /// <summary>
        /// Picks one cell size per view and applies it to both rows and every port column. Small
        /// shows the picture and uses cells of 1 when a picture was loaded (the grid is then fixed
        /// at 48) or 10 without one. Normal uses 25 and Big uses 35, and both remove the picture.
        /// An unknown value returns and changes nothing.
        /// </summary>
        private static void OnViewChanged(DependencyObject d, DependencyPropertyChangedEventArgs e) {
            VisualDevice visualDevice = (VisualDevice)d;

            DeviceView value = (DeviceView)e.NewValue;
            GridLength port_width;
            switch (value) {
                case DeviceView.Small:
                    // This runs first so the brush is known before port_width is chosen; the loops
                    // below then override the 1-wide columns SetBackgroundImage set.
                    visualDevice.SetBackgroundImage();
                    // Setting or removing a picture is offered only in the small view.
                    visualDevice.setBackgroundImageMenuItem.CommandTarget = visualDevice;
                    port_width = visualDevice.BackgroundImage == null ? new GridLength(10) : new GridLength(1);
                    break;
                case DeviceView.Normal:
                    visualDevice.DeleteBackgroundImage();
                    visualDevice.setBackgroundImageMenuItem.CommandTarget = null;
                    port_width = new GridLength(25);
                    break;
                case DeviceView.Big:
                    visualDevice.DeleteBackgroundImage();
                    visualDevice.setBackgroundImageMenuItem.CommandTarget = null;
                    port_width = new GridLength(35);
                    break;
                default:
                    return;
            }

            foreach (RowDefinition rd in visualDevice.portsGrid.RowDefinitions) {
                rd.Height = port_width;
            }
            foreach (ColumnDefinition cd in visualDevice.portsGrid.ColumnDefinitions) {
                // Columns 5 wide are the spacers between port groups and keep their width in every
                // view.
                if (cd.Width.Value != 5)
                    cd.Width = port_width;
            }
        }

        /// <summary>
        /// Two rows and at most 26 columns: groups of port columns separated by 5-wide spacer
        /// columns.
        /// </summary>
        private readonly Grid portsGrid;
        /// <summary>
        /// Brush decoded from the device's picture stream and kept for reuse; null means not
        /// decoded yet or decoding failed. Callers set it to null to force a new decode.
        /// </summary>
        private ImageBrush BackgroundImage;

        private MenuItem   addToRegionMenuItem;
        private MenuItem   removeFromRegionMenuItem;
        private MenuItem   setBackgroundImageMenuItem;
        private MenuItem   deleteBackgroundImageMenuItem;

        /// <summary>
        /// Decodes the picture only when nothing is cached and the device holds a stream, then
        /// applies the cached brush if there is one.
        /// </summary>
        private void SetBackgroundImage() {
            if (BackgroundImage == null && device.BackgroundImageStream != null) {
                try {
                    BitmapImage image = new BitmapImage();
                    image.BeginInit();
                    // Rewinds the stream, which an earlier decode may have read to its end.
                    device.BackgroundImageStream.Position = 0;
                    image.StreamSource = device.BackgroundImageStream;
                    image.EndInit();

                    BackgroundImage = new ImageBrush(image) { Opacity = 0.6, Stretch = System.Windows.Media.Stretch.Uniform };
                } catch (NotSupportedException) {}
            }
            // With a picture the grid and the hidden centre port are fixed at 48 by 48, and port
            // columns shrink to 1 so the picture shows through.
            if (BackgroundImage != null) {
                CentralPort.Height = 48;
                CentralPort.Width = 48;
                portsGrid.Width = 48;
                portsGrid.Height = 48;
                portsGrid.Background = BackgroundImage;
                deleteBackgroundImageMenuItem.CommandTarget = this;

                foreach (ColumnDefinition cd in portsGrid.ColumnDefinitions) {
                    if (cd.Width.Value != 5)
                        cd.Width = new GridLength(1);
                }
            }
        }

        /// <summary>
        /// Acts only while a picture is applied; NaN restores automatic width and height, and the
        /// centre port goes back to 20.
        /// </summary>
        private void DeleteBackgroundImage() {
            if (portsGrid.Background != null) {
                portsGrid.Background = null;
                portsGrid.Width = double.NaN;
                portsGrid.Height = double.NaN;

                CentralPort.Height = 20;
                CentralPort.Width = 20;

                // A picture is shown in the small view only, whose port cells are 10 wide without
                // it; the other views set their own width after this.
                foreach (RowDefinition rd in portsGrid.RowDefinitions) {
                    rd.Height = new GridLength(10);
                }
                foreach (ColumnDefinition cd in portsGrid.ColumnDefinitions) {
                    if (cd.Width.Value != 5)
                        cd.Width = new GridLength(10);
                }

                deleteBackgroundImageMenuItem.CommandTarget = null;
            }
        }

        /// <summary>
        /// Picks the Mux constructor, with its extra menu, tooltip and port layout, when the device
        /// is a Mux.
        /// </summary>
        public static VisualDevice Create(Device device) {
            if (device is Mux) {
                return new VisualDevice((Mux)device);
            } else {
                return new VisualDevice(device);
            }
        }


        /// <summary>
        /// Column layout by index: ports 0-3, spacer 4, ports 5-8, spacer 9, ports 10-13, spacer
        /// 14, ports 15-18, spacer 19, ports 20-22, spacer 23, ports 24-25. Every port column
        /// starts at the Normal size of 25.
        /// </summary>
        private VisualDevice() {
            GridLength portWidth = new GridLength(25);
            GridLength portsSpace = new GridLength(5);

            #region Grid

            portsGrid = new Grid();
            portsGrid.RowDefinitions.Add(new RowDefinition() { Height = portWidth });
            portsGrid.RowDefinitions.Add(new RowDefinition() { Height = portWidth });

            portsGrid.ColumnDefinitions.Add(new ColumnDefinition() { Width = portWidth });
            portsGrid.ColumnDefinitions.Add(new ColumnDefinition() { Width = portWidth });
            portsGrid.ColumnDefinitions.Add(new ColumnDefinition() { Width = portWidth });
            portsGrid.ColumnDefinitions.Add(new ColumnDefinition() { Width = portWidth });

            portsGrid.ColumnDefinitions.Add(new ColumnDefinition() { Width = portsSpace });

            portsGrid.ColumnDefinitions.Add(new ColumnDefinition() { Width = portWidth });
            portsGrid.ColumnDefinitions.Add(new ColumnDefinition() { Width = portWidth });
            portsGrid.ColumnDefinitions.Add(new ColumnDefinition() { Width = portWidth });
            portsGrid.ColumnDefinitions.Add(new ColumnDefinition() { Width = portWidth });

            portsGrid.ColumnDefinitions.Add(new ColumnDefinition() { Width = portsSpace });

            portsGrid.ColumnDefinitions.Add(new ColumnDefinition() { Width = portWidth });
            portsGrid.ColumnDefinitions.Add(new ColumnDefinition() { Width = portWidth });
            portsGrid.ColumnDefinitions.Add(new ColumnDefinition() { Width = portWidth });
            portsGrid.ColumnDefinitions.Add(new ColumnDefinition() { Width = portWidth });

            portsGrid.ColumnDefinitions.Add(new ColumnDefinition() { Width = portsSpace });

            portsGrid.ColumnDefinitions.Add(new ColumnDefinition() { Width = portWidth });
            portsGrid.ColumnDefinitions.Add(new ColumnDefinition() { Width = portWidth });
            portsGrid.ColumnDefinitions.Add(new ColumnDefinition() { Width = portWidth });
            portsGrid.ColumnDefinitions.Add(new ColumnDefinition() { Width = portWidth });

            portsGrid.ColumnDefinitions.Add(new ColumnDefinition() { Width = portsSpace });

            portsGrid.ColumnDefinitions.Add(new ColumnDefinition() { Width = portWidth });
            portsGrid.ColumnDefinitions.Add(new ColumnDefinition() { Width = portWidth });
            portsGrid.ColumnDefinitions.Add(new ColumnDefinition() { Width = portWidth });
            portsGrid.ColumnDefinitions.Add(new ColumnDefinition() { Width = portsSpace });
            portsGrid.ColumnDefinitions.Add(new ColumnDefinition() { Width = portWidth });
            portsGrid.ColumnDefinitions.Add(new ColumnDefinition() { Width = portWidth });

            border.Child = portsGrid;

            #endregion

            // A hidden port over the whole grid. The span of 26 stays valid after trimming because
            // the Grid clamps spans to the columns that exist.
            CentralPort = new VPort(this) { Visibility = Visibility.Hidden };
            Grid.SetRowSpan(CentralPort, 2);
            Grid.SetColumnSpan(CentralPort, 26);
            portsGrid.Children.Add(CentralPort);
        }

        /// <summary>
        /// InitializeMenu must come first: InitializeMuxMenu appends to its context menu, and the
        /// View binding in InitializeBinding can run OnViewChanged, which uses those menu items.
        /// Ports are added last, so the trimming keeps columns already sized for the current view.
        /// </summary>
        private VisualDevice(Mux mux) : this() {
            device = mux;
            InitializeMenu();
            InitializeMuxMenu();
            InitializeBinding();
            InitializeMuxBinding();
            InitializeMuxPorts();
            // A double-click opens the properties dialog; passing null args is fine because
            // Properties_Executed never reads them.
            MouseDoubleClick += (sender, e) => {
                if (e.ButtonState == MouseButtonState.Pressed)
                    Properties_Executed(sender, null);
            };
        }

        /// <summary>
        /// A plain device gets only the common menu and bindings, and its ports come from the
        /// contiguous bits of EthMask.
        /// </summary>
        private VisualDevice(Device device) : this() {
            this.device = device;
            InitializeMenu();
            InitializeBinding();
            InitializePorts();
        }

        /// <summary>
        /// Creates the context menu that InitializeMuxMenu adds to, and binds each command to this
        /// device's handlers.
        /// </summary>
        private void InitializeMenu() {
            CommandBindings.Add(new CommandBinding(Commands.AddToRegion, AddToRegion_Executed));
            CommandBindings.Add(new CommandBinding(Commands.RemoveFromRegion, DeleteFromRegion_Executed));
            CommandBindings.Add(new CommandBinding(Commands.Delete, Delete_Executed));
            CommandBindings.Add(new CommandBinding(Commands.DeviceImage, SetBackgroundImage_Executed));
            CommandBindings.Add(new CommandBinding(Commands.DeleteDeviceImage, DeleteBackgroundImage_Executed));

            addToRegionMenuItem = new MenuItem() { Command = Commands.AddToRegion, CommandTarget = this };
            // Starts with no target because a new device has no region; the Region setter moves
            // the target between these two items.
            removeFromRegionMenuItem = new MenuItem() { Command = Commands.RemoveFromRegion, CommandTarget = null };
            // The two picture items get their targets later, from OnViewChanged,
            // SetBackgroundImage and DeleteBackgroundImage.
            setBackgroundImageMenuItem = new MenuItem() { Command = Commands.DeviceImage };
            deleteBackgroundImageMenuItem = new MenuItem() { Command = Commands.DeleteDeviceImage };

            ContextMenu = new ContextMenu();
            ContextMenu.Items.Add(addToRegionMenuItem);
            ContextMenu.Items.Add(removeFromRegionMenuItem);
            ContextMenu.Items.Add(setBackgroundImageMenuItem);
            ContextMenu.Items.Add(deleteBackgroundImageMenuItem);
            ContextMenu.Items.Add(new MenuItem() { Command = Commands.Delete, CommandTarget = this });
        }

        private void InitializeMuxMenu() {
            CommandBindings.Add(new CommandBinding(Commands.TelnetSession, TelnetSession_Executed));
            CommandBindings.Add(new CommandBinding(Commands.Properties, Properties_Executed));
            CommandBindings.Add(new CommandBinding(Commands.Reset, Reset_Executed));
            CommandBindings.Add(new CommandBinding(Commands.LposUpdate, LposUpdate_Executed));

            ContextMenu.Items.Add(new MenuItem() { Command = Commands.TelnetSession, CommandTarget = this });
            ContextMenu.Items.Add(new MenuItem() { Command = Commands.Properties, CommandTarget = this });
            ContextMenu.Items.Add(new MenuItem() { Command = Commands.LposUpdate, CommandTarget = this });
            ContextMenu.Items.Add(new MenuItem() { Command = Commands.Reset, CommandTarget = this });
        }

        /// <summary>
        /// Setting the View binding applies the saved view at once. That runs OnViewChanged
        /// whenever the saved view differs from the Normal default.
        /// </summary>
        private void InitializeBinding() {
            Binding binding = new Binding() {
                Source = Properties.Settings.Default,
                Path = new PropertyPath("DeviceView")
            };
            SetBinding(ViewProperty, binding);

            // The border colour follows the device status through the status converter.
            binding = new Binding() {
                Source = device,
                Path = new PropertyPath("Status"),
                Converter = Convertors.StatusConverter
            };
            border.SetBinding(Border.BackgroundProperty, binding);

            binding = new Binding() {
                Source = device,
                Path = new PropertyPath("IP")
            };
            txtIP.SetBinding(TextBlock.TextProperty, binding);
        }

        /// <summary>
        /// Builds the tooltip in code from the first three monitoring parameters, so the device
        /// must have at least three. It also shows the device name and the bracket text.
        /// </summary>
        private void InitializeMuxBinding() {
            #region Monitoring Parameters

            ToolTip tooltip = new ToolTip();
            StackPanel panel = new StackPanel();
            TextBlock block1 = new TextBlock();
            TextBlock block2 = new TextBlock();
            TextBlock block3 = new TextBlock();
            panel.Children.Add(block1);
            panel.Children.Add(block2);
            panel.Children.Add(block3);
            tooltip.Content = panel;

            ToolTip = tooltip;

            Binding binding = new Binding() {
                Source = device.MonitoringParameters[0],
                Path = new PropertyPath("CurrentValue")
            };
            block1.SetBinding(TextBlock.TextProperty, binding);

            binding = new Binding() {
                Source = device.MonitoringParameters[1],
                Path = new PropertyPath("CurrentValue")
            };
            block2.SetBinding(TextBlock.TextProperty, binding);

            binding = new Binding() {
                Source = device.MonitoringParameters[2],
                Path = new PropertyPath("CurrentValue")
            };
            block3.SetBinding(TextBlock.TextProperty, binding);

            #endregion

            binding = new Binding() {
                Source = device,
                Path = new PropertyPath("Name")
            };
            txtName.SetBinding(TextBlock.TextProperty, binding);

            txtBracket.Visibility = Visibility.Visible;
        }

        /// <summary>
        /// Adds ports for the unbroken run of set EthMask bits starting at bit 0, stopping at the
        /// first clear bit or after 32. Even ports go on the bottom row and odd ports on the top,
        /// two per column; i / 8 skips one spacer per eight ports, so port 8 lands in column 5.
        /// </summary>
        private void InitializePorts() {
            int i = 0;
            for (; i < 32 && (device.EthMask & (1 << i)) != 0; i++) {
                VPort port = new VPort(this, device.EthernetPorts[i]);
                Grid.SetRow(port, (i + 1) % 2);
                Grid.SetColumn(port, i / 2 + i / 8);
                portsGrid.Children.Add(port);
                ports.Add(port);
            }

            // Keeps columns up to, but not including, the spacer after the last used group of
            // eight. 12 ports give 9 (columns 0-8) and 8 ports give 4. No ports also gives 4,
            // because C# integer division makes -1 / 8 equal 0.
            int maxE = ((i - 1) / 8 + 1) * 5 - 1;
            int count = portsGrid.ColumnDefinitions.Count - maxE;
            portsGrid.ColumnDefinitions.RemoveRange(maxE, count);
        }

        private void InitializeMuxPorts() {
            // When no Ethernet ports beyond the eighth exist, columns are trimmed to fit the E1
            // ports: 9 columns plus 10 for each full 16 E1 ports, at most all 26, e.g. 16 E1 ports
            // keep 19 and 32 keep all.
            if ((device.EthMask & 0xff00) == 0) {
                int maxE = Math.Min(9 + device.E1Num / 16 * 10, portsGrid.ColumnDefinitions.Count);
                int count = portsGrid.ColumnDefinitions.Count - maxE;
                portsGrid.ColumnDefinitions.RemoveRange(maxE, count);
            }

            // First grid column for the E1 ports, chosen by the Ethernet layout below.
            int x;
            // Runs once: each layout branch places its ports, sets x and breaks.
            while (true) {
                VPort port;

                // 36 set bits: ports 0-33 fill columns 0-20 in the two-row pattern (port 33 lands
                // at 16 + 4 = 20). Ports 34 and 35 sit on the bottom row in columns 21 and 22, and
                // the E1 ports start at 24.
                if (device.EthMask == 0xfffffffff) {
                    for (int i = 0; i < 34; i++) {
                        port = new VPort(this, device.EthernetPorts[i]);
                        Grid.SetRow(port, (i + 1) % 2);
                        Grid.SetColumn(port, i / 2 + i / 8);
                        portsGrid.Children.Add(port);
                        ports.Add(port);
                    }
                    port = new VPort(this, device.EthernetPorts[34]);
                    Grid.SetRow(port, 1);
                    Grid.SetColumn(port, 21);
                    portsGrid.Children.Add(port);
                    ports.Add(port);
                    port = new VPort(this, device.EthernetPorts[35]);
                    Grid.SetRow(port, 1);
                    Grid.SetColumn(port, 22);
                    portsGrid.Children.Add(port);
                    ports.Add(port);
                    x = 24;
                    break;
                }

                // 26 set bits: ports 0-23 fill columns 0-13, ports 24 and 25 take bottom-row
                // columns 21 and 22, and the E1 ports start at 24.
                if (device.EthMask == 0x3ffffff) {
                    for (int i = 0; i < 24; i++) {
                        port = new VPort(this, device.EthernetPorts[i]);
                        Grid.SetRow(port, (i + 1) % 2);
                        Grid.SetColumn(port, i / 2 + i / 8);
                        portsGrid.Children.Add(port);
                        ports.Add(port);
                    }
                    port = new VPort(this, device.EthernetPorts[24]);
                    Grid.SetRow(port, 1);
                    Grid.SetColumn(port, 21);
                    portsGrid.Children.Add(port);
                    ports.Add(port);
                    port = new VPort(this, device.EthernetPorts[25]);
                    Grid.SetRow(port, 1);
                    Grid.SetColumn(port, 22);
                    portsGrid.Children.Add(port);
                    ports.Add(port);
                    x = 24;
                    break;
                }

                // 24 set bits: ports 0-15 fill columns 0-8, port 16 (bottom) and port 17 (top)
                // share column 10, and ports 18-23 go along the bottom row.
                if (device.EthMask == 0xffffff) {
                    for (int i = 0; i < 16; i++) {
                        port = new VPort(this, device.EthernetPorts[i]);
                        Grid.SetRow(port, (i + 1) % 2);
                        Grid.SetColumn(port, i / 2 + i / 8);
                        portsGrid.Children.Add(port);
                        ports.Add(port);
                    }
                    port = new VPort(this, device.EthernetPorts[16]);
                    Grid.SetRow(port, 1);
                    Grid.SetColumn(port, 10);
                    portsGrid.Children.Add(port);
                    ports.Add(port);
                    port = new VPort(this, device.EthernetPorts[17]);
                    Grid.SetRow(port, 0);
                    Grid.SetColumn(port, 10);
                    portsGrid.Children.Add(port);
                    ports.Add(port);
                    for (int i = 18; i < 24; i++) {
                        port = new VPort(this, device.EthernetPorts[i]);
                        Grid.SetRow(port, 1);
                        // i - 7 gives 18 to 11 and 20 to 13. i / 21 adds 1 from port 21 on to step
                        // over spacer 14: 21 to 15, 23 to 17.
                        Grid.SetColumn(port, i - 7 + i / 21);
                        portsGrid.Children.Add(port);
                        ports.Add(port);
                    }
                    x = 24;
                    break;
                }

                // Any other mask uses only bits 0-5. j counts present ports only, so EthernetPorts
                // holds them packed while their grid positions follow the bit numbers.
                int j = 0;
                if ((device.EthMask & 1) != 0) {
                    port = new VPort(this, device.EthernetPorts[j++]);
                    Grid.SetRow(port, 1);
                    Grid.SetColumn(port, 0);
                    portsGrid.Children.Add(port);
                    ports.Add(port);
                }
                if ((device.EthMask & 2) != 0) {
                    port = new VPort(this, device.EthernetPorts[j++]);
                    Grid.SetRow(port, 1);
                    Grid.SetColumn(port, 1);
                    portsGrid.Children.Add(port);
                    ports.Add(port);
                }
                // Bit 2 goes bottom and bit 3 top in column 2; bit 4 goes bottom and bit 5 top in
                // column 3. The E1 ports then start at 5, after spacer 4.
                for (int i = 2; i < 6; i++) {
                    if ((device.EthMask & (1 << i)) != 0) {
                        port = new VPort(this, device.EthernetPorts[j++]);
                        Grid.SetRow(port, (i + 1) % 2);
                        Grid.SetColumn(port, i / 2 + 1);
                        portsGrid.Children.Add(port);
                        ports.Add(port);
                    }
                }
                x = 5;
                break;
            }

            // E1 port i goes in column i / 2 + x + i / 8, skipping a spacer every eight ports.
            // With x = 5: port 0 is in column 5, port 7 in column 8, port 8 in column 10 and port
            // 16 in column 15.
            for (int i = 0; i < device.E1Num; i++) {
                VPort port = new VPort(this, device.E1Ports[i]);
                Grid.SetRow(port, (i + 1) % 2);
                Grid.SetColumn(port, i / 2 + x + i / 8);
                portsGrid.Children.Add(port);
                ports.Add(port);
            }
        }

        /// <summary>
        /// The region handlers pass the command on to the owner's delegates.
        /// </summary>
        private void AddToRegion_Executed(object sender, ExecutedRoutedEventArgs e) {
            if (AddToRegion != null)
                AddToRegion(sender, e);
        }
        private void DeleteFromRegion_Executed(object sender, ExecutedRoutedEventArgs e) {
            if (RemoveFromRegion != null)
                RemoveFromRegion(sender, e);
        }

        /// <summary>
        /// Static handler: the sender is the device whose command binding caught the command. The
        /// whole file is copied into memory so the device keeps the picture after the file closes.
        /// The cache is cleared so SetBackgroundImage decodes the new picture.
        /// </summary>
        private static void SetBackgroundImage_Executed(object sender, ExecutedRoutedEventArgs e) {
            VisualDevice visual = (VisualDevice)sender;
            var openFileDlg           = new Microsoft.Win32.OpenFileDialog();
            if (openFileDlg.ShowDialog() == true) {
                using (var stream = openFileDlg.OpenFile()) {
                    byte[] buffer = new byte[stream.Length];
                    stream.Read(buffer, 0, buffer.Length);
                    visual.device.BackgroundImageStream = new MemoryStream(buffer);
                    visual.BackgroundImage = null;
                    visual.SetBackgroundImage();
                }
            }
        }

        /// <summary>
        /// Clears the stored stream and the cached brush before removing the brush, so a later
        /// small view has no picture to bring back.
        /// </summary>
        private static void DeleteBackgroundImage_Executed(object sender, ExecutedRoutedEventArgs e) {
            VisualDevice visual = (VisualDevice)sender;
            visual.device.BackgroundImageStream = null;
            visual.BackgroundImage = null;
            visual.DeleteBackgroundImage();
        }

        /// <summary>
        /// Starts telnet with the device IP as its argument; if the process cannot be started, a
        /// Win32Exception becomes an error message box.
        /// </summary>
        private void TelnetSession_Executed(object sender, ExecutedRoutedEventArgs e) {
            try {
                Process.Start(new ProcessStartInfo("telnet", device.IP.ToString()));
            } catch (System.ComponentModel.Win32Exception) {
                MessageBox.Show("Ошибка запуска telnet. Возможно программа не установлена.",
                    "Telnet", MessageBoxButton.OK, MessageBoxImage.Error);
            }
        }

        /// <summary>
        /// Only a Mux has properties: a modal dialog in Settings mode gets the same mux as both
        /// arguments.
        /// </summary>
        private void Properties_Executed(object sender, ExecutedRoutedEventArgs e) {
            if (device is Mux) {
                Dialogs.Settings.DevicePropertiesDialog dialog =
                    new Dialogs.Settings.DevicePropertiesDialog((Mux)device, (Mux)device, PropertiesMode.Settings);
                dialog.ShowDialog();
            }
        }
		
		/// <summary>
		/// Passes the command on to the owner's LposUpdate delegate when one is set.
		/// </summary>
		private void LposUpdate_Executed(object sender, ExecutedRoutedEventArgs e) {
            if (LposUpdate != null)
                LposUpdate(sender, e);
        }
		
        /// <summary>
        /// Reset applies only to a Mux; other devices ignore the command.
        /// </summary>
        private void Reset_Executed(object sender, ExecutedRoutedEventArgs e) {
            if (device is Mux) {
                ((Mux)device).Reset();
            }
        }
    }
}
