/*
 * Groups visual devices on a map into a single gray square and lists them in a popup that opens
 * whenever the mouse enters the square. AddDevice records each device's map position in
 * RegionPosition, zeroes its position and moves it into the popup's stack panel; RemoveDevice and
 * ShowDevice restore that saved position, and HideDevice saves it again. The context menu routes
 * ShowRegion to the public ShowRegion delegate and also binds Delete.
 */
using System.Collections.Generic;
using System.Windows.Input;
using System.Windows.Controls;
using System.Windows.Controls.Primitives;
using System.Windows;
using System.Windows.Media.Effects;
using System.Windows.Media;
using System.Windows.Threading;
using Microsoft.Win32;
using System.Windows.Media.Animation;


namespace QUASAREN
{
    public class VRegion : VisualObject
    {
        /// <summary>
        /// Devices belonging to the region, in the order they were added; ShowDevice takes a device
        /// out of the popup panel but leaves it in this list.
        /// </summary>
        public List<VisualDevice> vDevices;

        private readonly Popup popup;
        private readonly StackPanel stackPanel;
        public string TextName { get; set; }
        public ExecutedRoutedEventHandler ShowRegion;

        public VRegion()
        {
            InitializeMenu();

            vDevices = new List<VisualDevice>();
            // The central port stays hidden and sits inside the square border.
            CentralPort = new VPort(this) { Visibility = Visibility.Hidden, HorizontalAlignment = HorizontalAlignment.Center };
            border.Width = border.Height = 50;
            border.Background = Brushes.Gray;
            border.Child = CentralPort;

            stackPanel = new StackPanel();
            popup = new Popup
            {
                Child = new Border
                {
                    CornerRadius = new CornerRadius(5),
                    Background = Brushes.LightYellow,
                    Child = stackPanel,
                },
                StaysOpen = false,
                Placement = PlacementMode.Right,
                PlacementTarget = this,
                PopupAnimation = PopupAnimation.Fade,
                AllowsTransparency = true
            };

            MouseEnter += (sender, e) =>
            {
                // Closing and then reopening the popup makes it open again next to the region,
                // replaying the fade even if it was still open.
                popup.IsOpen = false;
                popup.IsOpen = true;
            };
        }

        void InitializeMenu()
        {
            CommandBindings.Add(new CommandBinding(Commands.ShowRegion, ShowRegion_Executed));
            CommandBindings.Add(new CommandBinding(Commands.Delete, Delete_Executed));
            ContextMenu menu = new ContextMenu();
            menu.Items.Add(new MenuItem { Command = Commands.ShowRegion, CommandTarget = this });
            menu.Items.Add(new MenuItem { Command = Commands.Delete, CommandTarget = this });
            this.ContextMenu = menu;
        }
        void ShowRegion_Executed(object sender, ExecutedRoutedEventArgs e)
        {
            // With no handler assigned to ShowRegion, the menu command does nothing.
            if (ShowRegion != null)
                ShowRegion(sender, e);
        }

        public void AddDevice(VisualDevice visualDevice)
        {
            // Only the first device decides where the region sits: a device at (120, 80) places
            // the region at (120, 80).
            if (vDevices.Count == 0)
                Position = visualDevice.Position;

            // The map position is saved before it is zeroed, so RemoveDevice and ShowDevice can
            // put the device back where it was.
            visualDevice.RegionPosition = visualDevice.Position;
            visualDevice.IsSelected = false;
            visualDevice.Position = new Point(0, 0);
            visualDevice.Margin = new Thickness(5);
            visualDevice.Region = this;
            vDevices.Add(visualDevice);
            stackPanel.Children.Add(visualDevice);
        }

        public void RemoveDevice(VisualDevice visualDevice)
        {
            // The popup is closed before the device goes back onto the map.
            popup.IsOpen = false;
            visualDevice.Position = visualDevice.RegionPosition;

            vDevices.Remove(visualDevice);
            stackPanel.Children.Remove(visualDevice);
            visualDevice.Region = null;
        }

        public void ShowDevice(VisualDevice visualDevice)
        {
            // The device keeps its Region and stays in vDevices; HideDevice reverses this step.
            visualDevice.Position = visualDevice.RegionPosition;
            stackPanel.Children.Remove(visualDevice);
        }
        public void HideDevice(VisualDevice visualDevice)
        {
            visualDevice.RegionPosition = visualDevice.Position;
            
            visualDevice.IsSelected = false;
            visualDevice.Position = new Point(0, 0);
            visualDevice.Margin = new Thickness(5);
            stackPanel.Children.Add(visualDevice);
        }

        public void SetTitle(string title)
        {
            txtName.Text = title;
        }

        public string GetTitle()
        {
            return txtName.Text;
        }


        public override void RemoveFrom(Canvas map)
        {
            // The popup is closed so it does not stay open once the region is gone from the map.
            popup.IsOpen = false;
            map.Children.Remove(this);
        }
    }
}
