/*
 * Draws the expandable block of E1 ports for one STM1 port of a Mux. The private constructor
 * builds a fixed grid of 11 rows by 7 columns. The public constructor fills that grid with VPort
 * controls for this STM1 port's slice of the device's E1 ports and also registers each control
 * with the VisualDevice. Cell size follows the DeviceView setting, the border colour follows the
 * device Status, and each visibility change repositions the block.
 */
using System;
using System.Windows.Controls;
using System.IO;
using System.Windows;
using System.Windows.Media;
using System.Windows.Media.Effects;
using System.Windows.Data;
using System.Linq;
using System.Collections.Generic;

namespace QUASAREN
{
    public class VisualSTM1Block : VisualObject
    {
        private const int DistanceBlocks = 10;

        public MemoryStream BackgroundImageStream = null;
        private readonly Grid portsGrid;


        public STM1Port STM1Port { get; private set; }
        public List<VPort> vPortsE1 { get; private set; }
        public VisualDevice VDevice { get; private set; }

        public Point StartPosition { get; set; }
        /// <summary>
        /// Bound to the DeviceView application setting in the public constructor, so changing that
        /// setting calls OnViewChanged.
        /// </summary>
        public static DependencyProperty ViewProperty = DependencyProperty.Register(
            "View", typeof(DeviceView), typeof(VisualObject), new PropertyMetadata(DeviceView.Normal, OnViewChanged));

        private ImageBrush BackgroundImage;

        public DeviceView View
        {
            get { return (DeviceView)GetValue(ViewProperty); }
            set { SetValue(ViewProperty, value); }
        }

        public void VisibleChanged()
        {
            // Blocks sit in a row under the device, one slot per STM1 number: with ActualWidth 100
            // and Number 2, X is the device X plus 220.
            StartPosition = new Point(VDevice.Position.X + (ActualWidth + DistanceBlocks) * STM1Port.Number,
                                    VDevice.Position.Y + VDevice.ActualHeight);
            Position = StartPosition;
            foreach (var vPort in vPortsE1)
            {
                // Each call inverts every port's visibility, so their state depends on how many
                // calls have been made.
                vPort.Visibility = vPort.Visibility == Visibility.Visible ? Visibility.Hidden : Visibility.Visible;
            }
        }

        private static void OnViewChanged(DependencyObject d, DependencyPropertyChangedEventArgs e)
        {
            var visualObj = (VisualSTM1Block)d;
            var view = (DeviceView)e.NewValue;
            GridLength heightWidthPort;

            switch (view)
            {
                case DeviceView.Small:
                    // Small view hides the whole block and shrinks ports to 10, or to 1 when a
                    // background image is set.
                    heightWidthPort = visualObj.BackgroundImage == null ? new GridLength(10) : new GridLength(1);
                    visualObj.Visibility = Visibility.Hidden;
                    break;
                case DeviceView.Normal:
                    heightWidthPort = new GridLength(25);
                    break;
                case DeviceView.Big:
                    heightWidthPort = new GridLength(35);
                    break;
                default:
                    return;
            }

            var sizeBorderBlock = new GridLength(GlobalConst.SizeBorderBlock);

            // Separator rows and columns are recognised only by having the SizeBorderBlock size,
            // and they keep it.
            foreach (var rowDefinition in visualObj.portsGrid.RowDefinitions.Where(rowDefinition => rowDefinition.Height != sizeBorderBlock))
            {
                rowDefinition.Height = heightWidthPort;
            }

            foreach (var columnDefinition in visualObj.portsGrid.ColumnDefinitions.Where(columnDefinition => columnDefinition.Width != sizeBorderBlock))
            {
                columnDefinition.Width = heightWidthPort;
            }
        }

        private VisualSTM1Block()
        {
            var heightWidthPort = new GridLength(25);
            var sizeBorderBlock = new GridLength(GlobalConst.SizeBorderBlock);
            portsGrid = new Grid();
            // Three bands of three port rows, each band followed by a separator row. The trailing
            // separator is then removed, which leaves rows 0-2, 4-6 and 8-10 for ports and rows 3
            // and 7 as separators.
            for (var i = 0; i < 3; i++)
            {
                for (var j = 0; j < 3; j++)
                {
                    portsGrid.RowDefinitions.Add(new RowDefinition {Height = heightWidthPort});
                }
                portsGrid.RowDefinitions.Add(new RowDefinition {Height = sizeBorderBlock});
            }
            portsGrid.RowDefinitions.RemoveAt(portsGrid.RowDefinitions.Count - 1);
            for (var i = 0; i < 7; i++)
            {
                portsGrid.ColumnDefinitions.Add(new ColumnDefinition { Width = heightWidthPort });
            }
            border.Child = portsGrid;
            IsVisibleChanged += (sender, e) => VisibleChanged();
        }

        public VisualSTM1Block(VisualDevice vDevice, STM1Port STM1Port, VPort vPort)
            : this()
        {
            // Created before the Mux check so that the list is never null, even when no ports get
            // added.
            vPortsE1 = new List<VPort>();
            this.STM1Port = STM1Port;

            VDevice = vDevice;
            var device = VDevice.device as Mux;
            if (device == null) return;
            for (var j = 0; j < STM1Port.MaxE1Ports; j++)
            {
                // Takes this STM1 port's slice of E1Ports. If MaxE1Ports were 63, number 1 would
                // use indices 63 to 126.
                var port = new VPort(vDevice, device.E1Ports[j + (int)STM1Port.Number * STM1Port.MaxE1Ports], vPort, this)
                    { Visibility = Visibility.Hidden };
                // j=0,1,2 go to rows 0,4,8 of column 0, and j=3 starts column 1. From j=21 the row
                // shifts by j/21, so j=21 lands at row 1 of column 0 and j=62 at row 10 of column
                // 6.
                Grid.SetRow(port, j % 3 * 4 + j / 21);
                Grid.SetColumn(port, j / 3 % 7);
                portsGrid.Children.Add(port);
                vDevice.ports.Add(port);
                vPortsE1.Add(port);
            }

            txtName.Text = String.Format("STM1 port {0}", STM1Port.Number);

            var bind = new Binding
            {
                Source = Properties.Settings.Default,
                Path = new PropertyPath("DeviceView")
            };
            SetBinding(ViewProperty, bind);

            var statusBind = new Binding
            {
                Source = VDevice.device,
                Path = new PropertyPath("Status"),
                Converter = Convertors.StatusConverter
            };
            // The border background is computed from the device Status by StatusConverter, and the
            // block starts hidden.
            border.SetBinding(Border.BackgroundProperty, statusBind);
            Visibility = Visibility.Hidden;
        }
    }
}
