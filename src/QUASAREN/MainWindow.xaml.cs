/*
 * Drives the main window of a network map editor: device and region tiles sit on a scrollable
 * canvas named map, and links between their ports are drawn as Link objects. Mouse drags are run
 * through WPF drag-and-drop, and the kind of data dragged picks the action: a Point draws a
 * selection rectangle, the selection polygon moves every selected tile, and a VisualDevice or
 * VRegion moves that one tile. The lists visualObjects and links are the window's picture of
 * App.Config. Devices are added, removed and reloaded through AddVisualDevice,
 * DeleteCommand_Executed and OpenMap. Port state events from SNMP monitoring are marshalled to the
 * UI thread and rebuild the links of the changed port. Maps are saved and loaded as a
 * binary-serialized Config, with tile positions and zoom level stored in it.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net;
using System.Runtime.InteropServices;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Data;
using System.Windows.Input;
using System.Windows.Media;
using System.Windows.Media.Imaging;
using System.Windows.Shapes;
using System.Runtime.Serialization;
using System.Runtime.Serialization.Formatters.Binary;
using Microsoft.Win32;
using QUASAREN.Properties;
using QUASAREN.Snmp;
using QUASAREN.Dialogs;

namespace QUASAREN
{
    public partial class MainWindow
    {
        #region Vars

        /// <summary>
        /// Filter for the open and save dialogs; the first pair selects map files, the second shows
        /// every file.
        /// </summary>
        private const string filterMapDialog = "Network files (*.map)|*.map|All files (*.*)|*.*";
        private const string filterImageDialog = "Image files (*.bmp;*.jpg;*.jpeg;*.gif;*.png;*.tif;*.tiff)|*.bmp;*.jpg;*.jpeg;*.gif;*.png;*.tif;*.tiff|All files (*.*)|*.*";
        /// <summary>
        /// Every tile on the map, devices and regions alike, in the order they were added;
        /// FindDevice and DeleteCommand_Executed walk it by index.
        /// </summary>
        private readonly List<VisualObject> visualObjects = new List<VisualObject>();
        private readonly List<Link> links = new List<Link>();
        /// <summary>
        /// Shared buffer filled by HitTestFilterCallback; each caller clears it before a geometry
        /// hit test and reads it afterwards.
        /// </summary>
        private readonly List<VisualObject> hits = new List<VisualObject>();
        /// <summary>
        /// Set only once a rubber-band drag has really moved, so a plain click does not run a
        /// rectangle selection on drop.
        /// </summary>
        private bool selection;
        /// <summary>
        /// Last pointer position in map coordinates, shared by drag moves and right-button panning;
        /// each step moves things by the difference from it.
        /// </summary>
        private Point startMove;
        /// <summary>
        /// True while a drag or pan is running; Map_DragEnter uses it to record the start point and
        /// clip the cursor only when a drag first enters.
        /// </summary>
        private bool move;
        /// <summary>
        /// Multiplied by every zoom step along with the map size.
        /// </summary>
        private double _size = 25;
        /// <summary>
        /// Index in visualObjects where the next search resumes; reset to 0 each time the find
        /// dialog opens.
        /// </summary>
        private int findIndex;

        #endregion

        #region Methods and Functions

        /// <summary>
        /// Text searched for by FindDevice; null until a search has been entered.
        /// </summary>
        public string FindText { get; set; }

        /// <summary>
        /// Sets up error reporting, restores the link filter and binds the log grid before the
        /// window is shown.
        /// </summary>
        public MainWindow()
        {
            // Subscribed before InitializeComponent, so failures while the XAML loads also reach
            // the error report.
            AppDomain currentDomain = AppDomain.CurrentDomain;
            currentDomain.UnhandledException += CurrentDomain_UnhandledException;
            InitializeComponent();

            // Menu items inside a context menu are outside the window's element tree, so their
            // commands are pointed at the window explicitly.
            miAddMux.CommandTarget = this;
            miAddDevice.CommandTarget = this;

            // Maps the saved link filter to a combo box index; this mapping must stay the exact
            // reverse of cbLinkView_SelectionChanged. Any other value leaves the XAML default
            // index.
            switch (Properties.Settings.Default.LinkView)
            {
                case LinkStatus.Ethernet:
                    cbLinkView.SelectedIndex = 1;
                    break;
                case LinkStatus.E1:
                    cbLinkView.SelectedIndex = 2;
                    break;
                case LinkStatus.NoErrors:
                    cbLinkView.SelectedIndex = 3;
                    break;
                case LinkStatus.Errors:
                    cbLinkView.SelectedIndex = 4;
                    break;
                case LinkStatus.All:
                    cbLinkView.SelectedIndex = 0;
                    break;
            }

            // The log grid shows App.Log.ShowLog and follows it as the log changes.
            Binding binding = new Binding { Source = App.Log, Path = new PropertyPath("ShowLog") };
            logGrid.SetBinding(ItemsControl.ItemsSourceProperty, binding);
        }

        /// <summary>
        /// Builds a text report of any unhandled exception and shows it in an ErrorReport dialog.
        /// </summary>
        private static void CurrentDomain_UnhandledException(object sender, UnhandledExceptionEventArgs e)
        {
            string message;
            // Non-CLS exceptions are not Exception objects, so only their type and string form can
            // be reported.
            Exception exception = e.ExceptionObject as Exception;
            if (exception != null)
                message = string.Format("Message: {0}\r\nSource: {1}\r\nStack Trace: {2}",
                    exception.Message,
                    exception.Source,
                    exception.StackTrace);
            else
                message = string.Format("Non CLS exception: Type={0}, String={1}",
                    e.ExceptionObject.GetType(), e.ExceptionObject);
            // The report is a window of the UI thread, whichever thread failed.
            Application.Current.Dispatcher.Invoke(new Action(() =>
            {
                ErrorReport er = new ErrorReport(message);
                er.ShowDialog();
            }));
        }

        #region Map events

        /// <summary>
        /// Records each VisualObject the hit test reaches and skips its children, so one tile is
        /// added once and not once per inner element.
        /// </summary>
        private HitTestFilterBehavior HitTestFilterCallback(DependencyObject o)
        {
            VisualObject visualObject = o as VisualObject;
            if (visualObject != null)
            {
                hits.Add(visualObject);
                return HitTestFilterBehavior.ContinueSkipSelfAndChildren;
            }

            return HitTestFilterBehavior.Continue;
        }

        /// <summary>
        /// Results are not used; the hits list is filled by the filter callback, so testing simply
        /// continues through the whole tree.
        /// </summary>
        private static HitTestResultBehavior HitTestResultCallback(HitTestResult result)
        {
            return HitTestResultBehavior.Continue;
        }

        /// <summary>
        /// Starts a rubber-band selection: all four corners collapse onto the click point, and the
        /// drag carries that Point so Map_DragOver knows it is a selection.
        /// </summary>
        private void Map_MouseLeftButtonDown(object sender, MouseButtonEventArgs e)
        {
            // Marks the press handled so no outer element acts on it; DoDragDrop then runs until
            // the drag ends.
            e.Handled = true;
            selectionSquare.Points[0] = selectionSquare.Points[1] = selectionSquare.Points[2] = selectionSquare.Points[3] = e.GetPosition(map);

            DragDrop.DoDragDrop(map, selectionSquare.Points[0], DragDropEffects.Link);
        }

        /// <summary>
        /// Pressing inside the selection polygon starts a drag that carries the polygon itself,
        /// which Map_DragOver reads as moving the whole selection.
        /// </summary>
        private void SelectionSquare_MouseLeftButtonDown(object sender, MouseButtonEventArgs e)
        {
            e.Handled = true;

            DragDrop.DoDragDrop(map, selectionSquare, DragDropEffects.Move);
        }

        /// <summary>
        /// Win32 call that confines the mouse cursor to a screen rectangle.
        /// </summary>
        [DllImport("user32.dll", EntryPoint = "ClipCursor")]
        private static extern bool ClipCursor(ref RECT lpRect);

        /// <summary>
        /// Sequential layout of four ints, matching the native rectangle that ClipCursor reads.
        /// </summary>
        [StructLayout(LayoutKind.Sequential, Pack = 4)]

        private struct RECT
        {
            private int Left;        // x position of upper-left corner
            private int Top;         // y position of upper-left corner
            private int Right;       // x position of lower-right corner
            private int Bottom;      // y position of lower-right corner
            public RECT(int left, int top, int right, int bottom)
            {
                Left = left;
                Top = top;
                Right = right;
                Bottom = bottom;
            }
        }

        /// <summary>
        /// On the first entry of a drag, records the start point and confines the cursor to the
        /// visible part of the map so a drag cannot leave the viewport.
        /// </summary>
        private void Map_DragEnter(object sender, DragEventArgs e)
        {
            if (move == false)
            {
                startMove = e.GetPosition(map);

                // The scroll offsets are the map coordinates of the viewport's top-left corner;
                // converting them to screen space gives the clip rectangle's origin.
                Point p = map.PointToScreen(new Point(scrollViewer.HorizontalOffset, scrollViewer.VerticalOffset));
                RECT scrollBounds = new RECT((int)p.X, (int)p.Y, (int)(p.X + scrollViewer.ViewportWidth), (int)(p.Y + scrollViewer.ViewportHeight));

                ClipCursor(ref scrollBounds);
            }
        }

        /// <summary>
        /// Escape cancels a drag with no Drop, so the cursor is released and the move ends here.
        /// </summary>
        private void Map_QueryContinueDrag(object sender, QueryContinueDragEventArgs e)
        {
            if (e.EscapePressed)
            {
                move = false;
                UnClipCursor();
            }
        }

        /// <summary>
        /// A press outside the selection polygon clears the selection; a press inside keeps it so
        /// the polygon can be dragged.
        /// </summary>
        private void Map_PreviewMouseButtonDown(object sender, MouseButtonEventArgs e)
        {
            if (VisualTreeHelper.HitTest(selectionSquare, e.GetPosition(map)) == null)
                DeselectAll();
        }

        /// <summary>
        /// Releases the cursor by clipping it to a rectangle spanning every possible coordinate.
        /// </summary>
        private static void UnClipCursor()
        {
            RECT scrollBounds = new RECT(Int32.MinValue, Int32.MinValue, Int32.MaxValue, Int32.MaxValue);

            ClipCursor(ref scrollBounds);
        }

        /// <summary>
        /// Keeps the four edge lines on the borders of the viewport in map coordinates, so
        /// Scrolling can tell when a dragged pointer reaches an edge.
        /// </summary>
        private void scrollViewer_ScrollChanged(object sender, ScrollChangedEventArgs e)
        {
            leftBound.X1 = leftBound.X2 = scrollViewer.HorizontalOffset;
            topBound.Y1 = topBound.Y2 = scrollViewer.VerticalOffset;
            rightBound.X1 = rightBound.X2 = scrollViewer.HorizontalOffset + scrollViewer.ViewportWidth;
            bottomBound.Y1 = bottomBound.Y2 = scrollViewer.VerticalOffset + scrollViewer.ViewportHeight;
        }

        /// <summary>
        /// Scrolls one line toward any viewport edge the pointer is over; a corner scrolls both
        /// ways at once.
        /// </summary>
        private void Scrolling(Point point)
        {
            if (VisualTreeHelper.HitTest(leftBound, point) != null)
                scrollViewer.LineLeft();
            else if (VisualTreeHelper.HitTest(rightBound, point) != null)
                scrollViewer.LineRight();

            if (VisualTreeHelper.HitTest(topBound, point) != null)
                scrollViewer.LineUp();
            else if (VisualTreeHelper.HitTest(bottomBound, point) != null)
                scrollViewer.LineDown();
        }

        /// <summary>
        /// Runs for each pointer move during a drag and applies the move since startMove to
        /// whatever the drag data names.
        /// </summary>
        private void Map_DragOver(object sender, DragEventArgs e)
        {
            // From here on a later DragEnter (after the pointer leaves and comes back) does not
            // reset the start point or the clip.
            move = true;
            Point currentPoint = e.GetPosition(map);
            var distX = currentPoint.X - startMove.X;
            var distY = currentPoint.Y - startMove.Y;
            // No movement since the last step means nothing to do.
            if (distX == 0 && distY == 0)
                return;

            Scrolling(currentPoint);
            // Rubber band: the far corner follows the pointer, and the other two corners are
            // rebuilt from corners 0 and 2 to keep an axis-aligned rectangle.
            if (e.Data.GetDataPresent(typeof(Point)))
            {
                selection = true;
                selectionSquare.Points[2] = currentPoint;
                selectionSquare.Points[1] = new Point(selectionSquare.Points[0].X, selectionSquare.Points[2].Y);
                selectionSquare.Points[3] = new Point(selectionSquare.Points[2].X, selectionSquare.Points[0].Y);
            }
            else if (e.Data.GetDataPresent(typeof(Polygon)))
            {
                //перемещение объектов
                if (VisualTreeHelper.HitTest(map, new Point(selectionSquare.Points[0].X + distX, selectionSquare.Points[0].Y)) == null ||
                    VisualTreeHelper.HitTest(map, new Point(selectionSquare.Points[2].X + distX, selectionSquare.Points[2].Y)) == null)
                    distX = 0;
                // Each axis is checked on its own: if moving both opposite corners by the step
                // would put one off the map, the step on that axis becomes 0. With corners at x 10
                // and 110 and distX -15, x -5 misses the map, so only the vertical step is
                // applied.
                if (VisualTreeHelper.HitTest(map, new Point(selectionSquare.Points[0].X, selectionSquare.Points[0].Y + distY)) == null ||
                    VisualTreeHelper.HitTest(map, new Point(selectionSquare.Points[2].X, selectionSquare.Points[2].Y + distY)) == null)
                    distY = 0;

                // Corners 0 and 2 move and 1 and 3 are rebuilt from them; every selected tile then
                // moves by the same clamped step, so tiles and polygon stay together.
                selectionSquare.Points[0] = new Point(selectionSquare.Points[0].X + distX, selectionSquare.Points[0].Y + distY);
                selectionSquare.Points[2] = new Point(selectionSquare.Points[2].X + distX, selectionSquare.Points[2].Y + distY);
                selectionSquare.Points[1] = new Point(selectionSquare.Points[0].X, selectionSquare.Points[2].Y);
                selectionSquare.Points[3] = new Point(selectionSquare.Points[2].X, selectionSquare.Points[0].Y);

                foreach (VisualObject vObject in visualObjects)
                    if (vObject.IsSelected)
                        vObject.Position = new Point(vObject.Position.X + distX, vObject.Position.Y + distY);
            }
            else if (e.Data.GetDataPresent(typeof(VisualDevice)))
            {
                // A single device moves with the same per-axis clamp, tested on its top-left and
                // bottom-right corners.
                VisualDevice vDevice = (VisualDevice)e.Data.GetData(typeof(VisualDevice));
                Point point1 = vDevice.Position;
                Point point2 = new Point(point1.X + vDevice.ActualWidth, point1.Y + vDevice.ActualHeight);
                    
                if (VisualTreeHelper.HitTest(map, new Point(point1.X + distX, point1.Y)) == null ||
                    VisualTreeHelper.HitTest(map, new Point(point2.X + distX, point2.Y)) == null)
                    distX = 0;
                if (VisualTreeHelper.HitTest(map, new Point(point1.X, point1.Y + distY)) == null ||
                    VisualTreeHelper.HitTest(map, new Point(point2.X, point2.Y + distY)) == null)
                    distY = 0;

                vDevice.Position = new Point(point1.X + distX, point1.Y + distY);
            }
            else if (e.Data.GetDataPresent(typeof(VRegion)))
            {
                // A region moves with the same clamp, and the stored in-region position of each
                // device it holds is shifted by the same amount.
                VRegion region = (VRegion)e.Data.GetData(typeof(VRegion));
                Point point1 = region.Position;
                Point point2 = new Point(point1.X + region.ActualWidth, point1.Y + region.ActualHeight);

                if (VisualTreeHelper.HitTest(map, new Point(point1.X + distX, point1.Y)) == null ||
                    VisualTreeHelper.HitTest(map, new Point(point2.X + distX, point2.Y)) == null)
                    distX = 0;
                if (VisualTreeHelper.HitTest(map, new Point(point1.X, point1.Y + distY)) == null ||
                    VisualTreeHelper.HitTest(map, new Point(point2.X, point2.Y + distY)) == null)
                    distY = 0;

                region.Position = new Point(point1.X + distX, point1.Y + distY);
                foreach (VisualDevice vDevice in region.vDevices)
                    vDevice.RegionPosition = new Point(vDevice.RegionPosition.X + distX, vDevice.RegionPosition.Y + distY);
            }
            // The next step is measured from here, so each step moves by the distance since the
            // previous event.
            startMove = currentPoint;
        }

        /// <summary>
        /// Ends any drag: the cursor is released, a rubber band selects every tile its rectangle
        /// touches, and a moved selection is cleared.
        /// </summary>
        private void Map_Drop(object sender, DragEventArgs e)
        {
            move = false;
            UnClipCursor();

            if (e.Data.GetDataPresent(typeof(Point)))
            {
                if (selection)
                {
                    hits.Clear();
                    // Corners 0 and 2 are opposite, so Rect gives the right box whichever way the
                    // band was drawn.
                    RectangleGeometry rg = new RectangleGeometry(new Rect(selectionSquare.Points[0], selectionSquare.Points[2]));
                    VisualTreeHelper.HitTest(map, HitTestFilterCallback, HitTestResultCallback, new GeometryHitTestParameters(rg));
                    foreach (VisualObject hit in hits)
                        hit.IsSelected = true;
                    selection = false;
                }
            }
            else if (e.Data.GetDataPresent(typeof(Polygon)))
            {
                DeselectAll();
            }
        }

        /// <summary>
        /// Shows the add-device dialog and adds the device it returns only when the dialog was
        /// confirmed.
        /// </summary>
        private void AddDeviceCommand_Executed(object sender, ExecutedRoutedEventArgs e)
        {
            AddDeviceDialog addDeviceDialog = new AddDeviceDialog();
            addDeviceDialog.Owner = this;
            bool? ok = addDeviceDialog.ShowDialog();
            if (ok == true && ok != null)
                AddDevice(addDeviceDialog.NewDevice);
        }

        /// <summary>
        /// Same as adding a device, but for a multiplexer from AddMuxDialog; both go through
        /// AddDevice.
        /// </summary>
        private void AddMuxCommand_Executed(object sender, ExecutedRoutedEventArgs e)
        {
            AddMuxDialog addMuxDialog = new AddMuxDialog();
            addMuxDialog.Owner = this;
            bool? ok = addMuxDialog.ShowDialog();
            if (ok == true && ok != null)
                AddDevice(addMuxDialog.NewMux);
        }

        /// <summary>
        /// Deletes every selected tile, its links and its model from App.Config, logging each
        /// removal; a region takes all its devices with it. OpenMap and New select all first and
        /// call this to clear the map.
        /// </summary>
        public void DeleteCommand_Executed(object sender, ExecutedRoutedEventArgs e)
        {
            // Indexing by i while removing from the list: each removal at or before i moves later
            // items down, so i is lowered to keep the next item from being skipped.
            for (int i = 0; i < visualObjects.Count; ++i)
            {
                VisualObject vObject = visualObjects[i];
                if (vObject.IsSelected)
                {
                    VRegion region = vObject as VRegion;
                    if (region != null)
                    {
                        foreach (VisualDevice v in region.vDevices)
                        {
                            RemoveLink(v.device);
                            v.RemoveFrom(map);
                            int index = visualObjects.IndexOf(v);
                            visualObjects.Remove(v);
                            App.Config.Devices.Remove(v.device);
                            App.Log.Add(LogLevel.Device, string.Format("Удалено устройство {0}", v.device.IP));
                            // A region device that sat before the region shifts the region down
                            // one place. With the region at 3 and its device at 1, i drops to 2
                            // here, the region's own removal lowers it to 1, and ++i resumes at 2,
                            // the item after the region.
                            if (index >= 0 && index < i)
                                i--;
                        }
                        App.Regions.Remove(region);
                        App.Log.Add(LogLevel.Device, string.Format("Удален регион {0}", region.Title));
                    }
                    else
                    {
                        VisualDevice vDevice = (VisualDevice)vObject;
                        RemoveLink(vDevice.device);
                        App.Config.Devices.Remove(vDevice.device);
                        App.Log.Add(LogLevel.Device, string.Format("Удалено устройство {0}", vDevice.device.IP));
                    }
                    // Device or region, the tile itself now leaves the canvas and the list, and
                    // the loop steps back for the removed slot.
                    vObject.RemoveFrom(map);
                    visualObjects.Remove(vObject);
                    i--;
                    App.Config.IsChanged = true;
                }
            }
        }

        /// <summary>
        /// Marks every tile selected; used by Select All and before clearing or printing the map.
        /// </summary>
        private void SelectAllCommand_Executed(object sender, ExecutedRoutedEventArgs e)
        {
            foreach (VisualObject vObject in visualObjects)
                vObject.IsSelected = true;
        }

        private void ShowLogCommand_Executed(object sender, ExecutedRoutedEventArgs e)
        {
            LogDialog logDialog = new LogDialog();
            logDialog.Owner = this;
            logDialog.ShowDialog();
        }

        /// <summary>
        /// Opens the find dialog without blocking, so the map stays usable; searching restarts from
        /// the first tile.
        /// </summary>
        private void FindDeviceCommand_Executed(object sender, ExecutedRoutedEventArgs e)
        {
            findIndex = 0;
            FindDeviceDialog findDeviceDialog = new FindDeviceDialog();
            findDeviceDialog.Owner = this;
            findDeviceDialog.Show();
        }

        private void FindNextDeviceCommand_Executed(object sender, ExecutedRoutedEventArgs e)
        {
            FindDevice();
        }

        #endregion

        #region View

        /// <summary>
        /// Places a newly loaded device in the first free spot, scanning columns left to right and
        /// each column top to bottom in steps from GlobalConst, and scrolls to it.
        /// </summary>
        private void device_Loaded(object sender, RoutedEventArgs e)
        {
            VisualDevice vDevice = (VisualDevice) sender;
            for (double x = 0; x < map.Width; x += GlobalConst.StepXforNextDevice)
                for (double y = 0; y < map.Height; y += GlobalConst.StepYforNextDevice)
                {
                    // A box the size of the device at (x, y) with no tile in it is free; the first
                    // such box wins.
                    hits.Clear();
                    RectangleGeometry rg = new RectangleGeometry(new Rect(x, y, vDevice.ActualWidth, vDevice.ActualHeight));
                    VisualTreeHelper.HitTest(map, HitTestFilterCallback, HitTestResultCallback, new GeometryHitTestParameters(rg));
                    if (hits.Count == 0)
                    {
                        vDevice.Position = new Point(x, y);
                        ScrollToDevice(vDevice);
                        return;
                    }
                }
            // With no free spot the device goes to the map's origin.
            vDevice.Position = new Point(0, 0);
            ScrollToDevice(vDevice);
        }

        /// <summary>
        /// Clears the selected flag of each tile and collapses the selection polygon to the origin.
        /// </summary>
        private void DeselectAll()
        {
            foreach (VisualObject vObject in visualObjects)
                vObject.IsSelected = false;
            selectionSquare.Points[0] = selectionSquare.Points[1] = selectionSquare.Points[2] = selectionSquare.Points[3] = new Point(0, 0);
        }

        /// <summary>
        /// Finds the next tile whose title contains FindText, starting at findIndex and wrapping
        /// once round the list; the match is selected alone and scrolled into view.
        /// </summary>
        public void FindDevice()
        {
            // Find next before any search has nothing to find.
            if (FindText == null)
                return;
            int i = 0;
            // With 5 tiles and findIndex 3, j runs 3 to 7 and i visits 3, 4, 0, 1, 2. An empty
            // list skips the loop, so no division by zero happens.
            for (int j = findIndex; j < findIndex + visualObjects.Count; j++)
            {
                i = j % visualObjects.Count;
                VisualObject vObject = visualObjects[i];
                if (vObject.Title.Contains(FindText))
                {
                    DeselectAll();
                    vObject.IsSelected = true;
                    ScrollToDevice(vObject);
                    break;
                }
            }
            // The next search starts after the match; with no match it starts after the last index
            // tried.
            findIndex = i + 1;
        }

        /// <summary>
        /// Centres the tile in the viewport: with X 500, width 100 and viewport 800 the offset is
        /// 500 + (100 - 800) / 2 = 150, so 150..950 is shown with the tile at its middle.
        /// </summary>
        private void ScrollToDevice(VisualObject device)
        {
            scrollViewer.ScrollToHorizontalOffset(device.Position.X + (device.ActualWidth - scrollViewer.ViewportWidth) / 2);
            scrollViewer.ScrollToVerticalOffset(device.Position.Y + (device.ActualHeight - scrollViewer.ViewportHeight) / 2);
        }

        #region Add Devices

        /// <summary>
        /// Hooks a device tile's own commands and its ports' state events to this window, then puts
        /// it on the list and the canvas. Used for new devices and for devices loaded from a map.
        /// </summary>
        private void AddVisualDevice(VisualDevice vdevice)
        {
            vdevice.Deleted += DeleteCommand_Executed;
            vdevice.AddToRegion += AddToRegionCommand_Executed;
            vdevice.RemoveFromRegion += RemoveFromRegionCommand_Executed;
            vdevice.LposUpdate += LposUpdateCommand_Executed;
            vdevice.SizeChanged += vdevice_SizeChanged;
            // Every port's state change rebuilds that port's links through port_StateChanged.
            foreach (EthernetPort port in vdevice.device.EthernetPorts)
                port.StateChanged += port_StateChanged;
            foreach (E1Port port in vdevice.device.E1Ports)
                port.StateChanged += port_StateChanged;

            visualObjects.Add(vdevice);
            map.Children.Add(vdevice);
        }

        /// <summary>
        /// Adds a new device as the only selected tile; it is placed in a free spot once it loads,
        /// then stored in the config and logged.
        /// </summary>
        public void AddDevice(Device device)
        {
            DeselectAll();
            VisualDevice newVDevice = VisualDevice.Create(device);
            newVDevice.IsSelected = true;
            newVDevice.Loaded += device_Loaded;
            AddVisualDevice(newVDevice);
            App.Config.Devices.Add(device);
            App.Log.Add(LogLevel.Device, string.Format("Добавлено устройство {0}", device.IP));
            App.Config.IsChanged = true;
        }

        #endregion

        #region Links

        /// <summary>
        /// When any tile changes size, every link end is re-pointed: in small view to its device's
        /// central port, otherwise back to its own port.
        /// </summary>
        private void vdevice_SizeChanged(object sender, SizeChangedEventArgs e)
        {
            if (Settings.Default.DeviceView == DeviceView.Small)
                foreach (Link link in links)
                {
                    link.ChangePort(link.VPort1, link.VPort1.VDevice.CentralPort);
                    link.ChangePort(link.VPort2, link.VPort2.VDevice.CentralPort);
                }
            else
                foreach (Link link in links)
                {
                    link.ChangePort(link.VPort1, link.VPort1);
                    link.ChangePort(link.VPort2, link.VPort2);
                }
        }

        /// <summary>
        /// Creates a link between two ports and hides it if its status shares no flag with the
        /// current link filter.
        /// </summary>
        private void AddLink(VPort port1, VPort port2)
        {
            Link link = new Link(map, port1, port2);
            if (!Convert.ToBoolean(link.Status & Properties.Settings.Default.LinkView))
                link.Visibility = Visibility.Hidden;
            links.Add(link);
            // In small view the link is drawn between the devices' central ports, as
            // vdevice_SizeChanged does later.
            if (Settings.Default.DeviceView == DeviceView.Small)
            {
                link.ChangePort(port1, port1.VDevice.CentralPort);
                link.ChangePort(port2, port2.VDevice.CentralPort);
            }
        }

        /// <summary>
        /// Removes every link with an end on the given port; i steps back after each removal so the
        /// shifted next link is not skipped.
        /// </summary>
        private void RemoveLink(Port port)
        {
            for (int i = 0; i < links.Count; i++)
            {
                var link = links[i];
                if (link.VPort1.Port == port || link.VPort2.Port == port)
                {
                    link.RemoveFrom(map);
                    links.Remove(link);
                    i--;
                }
            }
        }

        /// <summary>
        /// Same as the port overload, but matches links with either end on any port of the given
        /// device.
        /// </summary>
        private void RemoveLink(Device device)
        {
            for (int i = 0; i < links.Count; i++)
            {
                var link = links[i];
                if (link.VPort1.Port.Device == device || link.VPort2.Port.Device == device)
                {
                    link.RemoveFrom(map);
                    links.Remove(link);
                    i--;
                }
            }
        }

        /// <summary>
        /// Re-points the links of a device entering or leaving a region. On showing, its end goes
        /// back to its own port and the link is shown. On hiding, the end moves to the region's
        /// central port, and the link is hidden only when the far device is in the same region, so
        /// links leaving the region stay drawn from it.
        /// </summary>
        private void ChangeLinkVisibility(VisualDevice visualDevice, Visibility visibility)
        {
            foreach (Link link in links)
            {
                VPort mainPort, otherPort;
                if (link.VPort1.Port.Device == visualDevice.device)
                {
                    mainPort = link.VPort1;
                    otherPort = link.VPort2;
                }
                else if (link.VPort2.Port.Device == visualDevice.device)
                {
                    mainPort = link.VPort2;
                    otherPort = link.VPort1;
                }
                else
                    continue;

                if (visibility == Visibility.Visible)
                {
                    link.ChangePort(mainPort, mainPort);
                    link.Visibility = visibility;
                }
                else
                {
                    link.ChangePort(mainPort, visualDevice.Region.CentralPort);
                    if (otherPort.Port.Device.RegionName == visualDevice.Region.TextName)
                        link.Visibility = visibility;
                }
            }
        }

        #endregion

        /// <summary>
        /// Linear search for the port tile with this device IP, port type and number; null if no
        /// device tile matches.
        /// </summary>
        private VPort FindPort(IPAddress ip, PortType type, int number)
        {
            foreach (VisualObject visualObject in visualObjects)
            {
                VisualDevice device = visualObject as VisualDevice;
                if (device != null && device.device.IP.Equals(ip))
                    foreach (VPort port in device.ports)
                        if (port.Port.Type == type && port.Port.Number == number)
                            return port;
            }
            return null;
        }

        private delegate void AddLinkDelegate(VPort port1, VPort port2);

        private delegate void RemoveLinkDelegate(Port port);

        /// <summary>
        /// Rebuilds the links of a port after its state changes: old links go, and a new one is
        /// drawn only if the remote port points back at this one.
        /// </summary>
        private void port_StateChanged(object sender, EventArgs e)
        {
            // Monitoring raises this on its own thread: the map's lists are read on the UI thread.
            if (!Dispatcher.CheckAccess())
            {
                // Runs the handler again on the UI thread with the same arguments and stops here.
                Dispatcher.BeginInvoke(new EventHandler(port_StateChanged), sender, e);
                return;
            }
            Port port1 = (Port)sender;
            VPort vPort1 = FindPort(port1.IP, port1.Type, (int)port1.Number);
            if (vPort1 != null)
            {
                // Removal is queued before any addition on the same dispatcher, so the old links
                // go before a new one is drawn.
                Application.Current.Dispatcher.BeginInvoke(new RemoveLinkDelegate(RemoveLink), port1);

                // The remote port is looked up with this port's type, so only same-type ports are
                // linked.
                VPort vPort2 = FindPort(port1.DestinationIP, port1.Type, port1.DestinationPort);
                if (vPort2 != null)
                {
                    Port port2 = vPort2.Port;
                    // Both ports must name each other. Ethernet needs nothing more; an E1 pair
                    // also needs both ends in Transmit mode. && binds tighter than ||, so the E1
                    // casts run only for E1 ports.
                    if (port2.DestinationIP != null && port2.DestinationIP.Equals(port1.IP) &&
                        port2.DestinationPort == port1.Number)
                        if (port1.Type == PortType.Ethernet ||
                            port1.Type == PortType.E1 && ((E1Port)port1).Mode == E1Mode.Transmit &&
                            ((E1Port)port2).Mode == E1Mode.Transmit)
                            Application.Current.Dispatcher.BeginInvoke(new AddLinkDelegate(AddLink), vPort1, vPort2);
                }
            }
        }

        #endregion

        #region MainWindow

        /// <summary>
        /// Starts SNMP monitoring and trap reception, restores window bounds and device view, and
        /// reopens the last map if that setting is on.
        /// </summary>
        private void Window_Loaded(object sender, RoutedEventArgs e)
        {
            SnmpController.Monitoring();
            try
            {
                SnmpController.Traps();
            }
            catch (Exception ex)
            {
                // A trap session that fails because its UDP port is busy closes the window; any
                // other failure is only logged.
                if (ex.Message == "UDP port busy" && ex.Source == "Snmp Manager session")
                    this.Close();
                else
                    App.Log.Add(LogLevel.Program, string.Format("Ошибка запуска приема трапов: {0}", ex.Message));
            }
            App.Log.Add(LogLevel.Program, "Запуск приложения");

            try
            {
                // Any failure while restoring the saved bounds or view is logged and the window
                // keeps its defaults.
                Rect bounds = Properties.Settings.Default.WindowPosition;

                Top = bounds.Top;
                Left = bounds.Left;
                Width = bounds.Width;
                Height = bounds.Height;

                cbDeviceView.SelectedIndex = (int)Settings.Default.DeviceView;
            }
            catch (Exception)
            {
                App.Log.Add(LogLevel.Program, "Ошибка при открытии файла конфигурации");
            }
            if (Properties.Settings.Default.OpenLastMap == true &&
                !string.IsNullOrEmpty(Properties.Settings.Default.LastMapFile))
                    OpenMap(Properties.Settings.Default.LastMapFile);
        }

        /// <summary>
        /// Stores the window bounds, offers to save a changed map, then saves the settings.
        /// </summary>
        private void Window_Closing(object sender, System.ComponentModel.CancelEventArgs cancelEventArgs)
        {
            // RestoreBounds gives the normal-state bounds even while the window is maximized or
            // minimized.
            Properties.Settings.Default.WindowPosition = RestoreBounds;
            if (App.Config.IsChanged)
                if (MessageBox.Show(this, "Конфигурация была изменена. Сохранить изменения?", "Сохранить изменения?",
                    MessageBoxButton.YesNo, MessageBoxImage.Question) == MessageBoxResult.Yes)
                    SaveCommand_Executed(null, null);
            // Saved last, so that a map saved just above is the last map.
            Properties.Settings.Default.Save();
        }

        #region File Shortcuts

        /// <summary>
        /// Asks for a file and writes App.Config to it with BinaryFormatter, then marks the config
        /// unchanged and remembers the file as the last map.
        /// </summary>
        private void SaveCommand_Executed(object sender, ExecutedRoutedEventArgs e)
        {
            SaveFileDialog dialog = new SaveFileDialog { Filter = filterMapDialog };

            if (dialog.ShowDialog(this) == true)
            {
                // Tile positions live on the visual tiles, so they are copied into the device
                // models first; OpenMap restores them from there.
                foreach (VisualObject vObject in visualObjects)
                {
                    VisualDevice vDevice = vObject as VisualDevice;
                    if (vDevice != null)
                        vDevice.device.Position = vDevice.Position;
                }
                using (Stream stream = dialog.OpenFile())
                {
                    BinaryFormatter formatter = new BinaryFormatter();
                    formatter.Serialize(stream, App.Config);
                    App.Config.IsChanged = false;
                    Properties.Settings.Default.LastMapFile = dialog.FileName;
                }
            }
        }

        /// <summary>
        /// Loads a map file and replaces the current map with it. On any read or format failure a
        /// message is shown and the current map stays as it is.
        /// </summary>
        private void OpenMap(string fileName)
        {
            App.Log.Add(LogLevel.Program, string.Format("Открытие карты {0}", fileName));
            Config cfg = null;
            try
            {
                using (FileStream stream = new FileStream(fileName, FileMode.Open))
                {
                    // Only the types a map holds may be created from the file (MapBinder).
                    BinaryFormatter formatter = new BinaryFormatter { Binder = new MapBinder() };
                    try
                    {
                        cfg = (Config)formatter.Deserialize(stream);
                    }
                    catch (SerializationException)
                    {
                        MessageBox.Show(this, "Ошибка открытия файла конфигурации", "Ошибка открытия", MessageBoxButton.OK, MessageBoxImage.Error);
                    }
                }
            }
            catch (IOException)
            {
                MessageBox.Show(this, "Ошибка открытия файла конфигурации", "Ошибка открытия", MessageBoxButton.OK, MessageBoxImage.Error);
            }
            if (cfg != null)
            {
                // The old map is cleared first through the normal delete path, which also removes
                // its links and devices from the old config.
                SelectAllCommand_Executed(null, null);
                DeleteCommand_Executed(null, null);
                App.Config = cfg;
                foreach (Device device in App.Config.Devices)
                {
                    // Each device is rebuilt at its saved position and hooked up before its ports
                    // raise state changes.
                    VisualDevice vDevice = VisualDevice.Create(device);
                    vDevice.Position = device.Position;
                    AddVisualDevice(vDevice);
                    // Raising the state of each port rebuilds links as the map loads: the first
                    // port of a pair finds no partner, and the link is drawn when the second one
                    // loads.
                    foreach (EthernetPort port in device.EthernetPorts)
                        port.OnStateChanged();
                    foreach (E1Port port in device.E1Ports)
                        port.OnStateChanged();
                }

                MapBackgroundFromStream();

                // The saved zoom applies to the map's size at zoom 0, as New sets it.
                map.Height = map.Width = 2000;
                // Zoom level n means n steps of 1.25: level 2 gives a scale of 1.5625, making the
                // map 3125 wide.
                double scale = Math.Pow(1.25, App.Config.ZoomFactor);
                map.Height *= scale;
                map.Width *= scale;
                // Loading marks nothing as changed, so closing right after opening asks no
                // question.
                App.Config.IsChanged = false;
            }
        }

        /// <summary>
        /// Opens a map chosen by the user and remembers it as the last map.
        /// </summary>
        private void OpenCommand_Executed(object sender, ExecutedRoutedEventArgs e)
        {
            OpenFileDialog dialog = new OpenFileDialog { Filter = filterMapDialog };

            if (dialog.ShowDialog(this) == true)
            {
                OpenMap(dialog.FileName);
                Properties.Settings.Default.LastMapFile = dialog.FileName;
            }
        }

        /// <summary>
        /// Clears every tile and resets the map to its default size, grid background and zoom
        /// level.
        /// </summary>
        private void NewCommand_Executed(object sender, ExecutedRoutedEventArgs e)
        {
            SelectAllCommand_Executed(sender, e);
            DeleteCommand_Executed(sender, e);
            map.Height = map.Width = 2000;
            map.Background = new ImageBrush(new BitmapImage(new Uri("pack://application:,,,/Images/Grid.png")));
            App.Config.MapBackground = null;
            App.Config.ZoomFactor = 0;
        }

        #endregion

        #region Zoom functions

        /// <summary>
        /// Scales the map, the tile positions and _size by the factor, and collapses the selection
        /// polygon, whose corners would no longer match the moved tiles.
        /// </summary>
        private void SetZoom(double factor)
        {
            map.Width *= factor;
            map.Height *= factor;
            _size *= factor;

            foreach (VisualObject vObject in visualObjects)
                vObject.Position = new Point(vObject.Position.X * factor, vObject.Position.Y * factor);
            selectionSquare.Points[0] = selectionSquare.Points[1] = selectionSquare.Points[2] = selectionSquare.Points[3] = new Point(0, 0);
            App.Config.IsChanged = true;
        }

        /// <summary>
        /// Wheel down zooms out, wheel up zooms in, within the same limits as the commands.
        /// </summary>
        private void map_MouseWheel(object sender, MouseWheelEventArgs e)
        {
            if (e.Delta < 0)
                ZoomOutCommand_Executed(null, null);
            else
                ZoomInCommand_Executed(null, null);
        }

        #endregion

        /// <summary>
        /// Reads the chosen image into memory and stores it in the config, so it is saved with the
        /// map; then shows it as the background.
        /// </summary>
        private void BackgroundCommand_Executed(object sender, ExecutedRoutedEventArgs e)
        {
            OpenFileDialog dialog = new OpenFileDialog { Filter = filterImageDialog };
            if (dialog.ShowDialog(this) == true)
            {
                using (Stream stream = dialog.OpenFile())
                {
                    byte[] buffer = new byte[stream.Length];
                    stream.Read(buffer, 0, buffer.Length);
                    App.Config.MapBackground = new MemoryStream(buffer);
                    App.Config.IsChanged = true;
                    MapBackgroundFromStream();
                }
            }
        }

        /// <summary>
        /// Shows the config's background image at half opacity; does nothing when there is none.
        /// </summary>
        private void MapBackgroundFromStream()
        {
            if (App.Config.MapBackground != null)
                try
                {
                    BitmapImage bitmap = new BitmapImage();
                    bitmap.BeginInit();
                    // The stream may already have been read by an earlier decode or by loading the
                    // map, so it is rewound first.
                    App.Config.MapBackground.Position = 0;
                    bitmap.StreamSource = App.Config.MapBackground;
                    bitmap.EndInit();
                    map.Background = new ImageBrush(bitmap) { Opacity = 0.5 };
                }
                catch (NotSupportedException)
                {
                    // An image WPF cannot decode is dropped: the grid returns, the stored
                    // background is cleared and the user is told.
                    map.Background = new ImageBrush(new BitmapImage(new Uri("pack://application:,,,/Images/Grid.png")));
                    App.Config.MapBackground = null;
                    MessageBox.Show(this, "Неизвестный формат изображения", "QUASAREN", MessageBoxButton.OK,
                                        MessageBoxImage.Warning, MessageBoxResult.OK);
                }

        }

        #region Commands

        /// <summary>
        /// Zoom levels run from -10 to 10; each step in multiplies sizes by 1.25.
        /// </summary>
        private void ZoomInCommand_Executed(object sender, ExecutedRoutedEventArgs e)
        {
            if (App.Config.ZoomFactor < 10)
            {
                App.Config.ZoomFactor++;
                SetZoom(1.25);
            }
        }

        private void ZoomOutCommand_Executed(object sender, ExecutedRoutedEventArgs e)
        {
            if (App.Config.ZoomFactor > -10)
            {
                App.Config.ZoomFactor--;
                // 0.8 is the inverse of 1.25, so one step out undoes one step in exactly.
                SetZoom(0.8);
            }
        }

        #endregion
        
        #region Mouse Events

        /// <summary>
        /// Starts panning: the map captures the mouse so moves outside it still arrive, and the
        /// press point becomes the anchor.
        /// </summary>
        private void Map_MouseRightButtonDown(object sender, MouseButtonEventArgs e)
        {
            Mouse.Capture(map);
            startMove = e.GetPosition(map);
            Cursor = Cursors.Hand;
            move = true;
        }

        private void Map_MouseMove(object sender, MouseEventArgs e)
        {
            if (move && e.RightButton == MouseButtonState.Pressed)
            {
                e.Handled = true;
                Point currentPoint = e.GetPosition(map);

                // Scrolling by the pointer's offset from the anchor puts the anchored map point
                // back under the pointer, so current + dist equals the old anchor and the anchor
                // stays fixed while the map follows the hand.
                double distX = startMove.X - currentPoint.X;
                double distY = startMove.Y - currentPoint.Y;

                scrollViewer.ScrollToHorizontalOffset(scrollViewer.HorizontalOffset + distX);
                scrollViewer.ScrollToVerticalOffset(scrollViewer.VerticalOffset + distY);

                startMove.X = currentPoint.X + distX;
                startMove.Y = currentPoint.Y + distY;
            }
        }

        /// <summary>
        /// Ends panning and releases the mouse capture.
        /// </summary>
        private void Map_MouseRightButtonUp(object sender, MouseButtonEventArgs e)
        {
            Cursor = Cursors.Arrow;
            Mouse.Capture(null);
            move = false;
        }

        #endregion

        #region Network

        /// <summary>
        /// Starts an SNMP network scan.
        /// </summary>
        private void ListenCommand_Executed(object sender, ExecutedRoutedEventArgs e)
        {
            SnmpController.Scanning();
        }

        #endregion

        #region Region

        /// <summary>
        /// First region whose title equals the name, or null.
        /// </summary>
        private static VRegion FindRegion(string name)
        {
            foreach (VRegion region in App.Regions)
                if (region.GetTitle() == name)
                    return region;
            return null;
        }

        /// <summary>
        /// Puts every selected device into the region named in the dialog, creating the region on
        /// the map if no region has that title.
        /// </summary>
        private void AddToRegionCommand_Executed(object sender, ExecutedRoutedEventArgs e)
        {
            AddRegionDialog addRegionDialog = new AddRegionDialog();
            addRegionDialog.Owner = this;
            bool? ok = addRegionDialog.ShowDialog();
            if (ok == true && ok != null)
            {
                string name = addRegionDialog.RegionName;
                var region = FindRegion(name);
                if (region == null)
                {
                    region = new VRegion { TextName = "" };
                    region.SetTitle(name);
                    region.ShowRegion += ShowRegionCommand_Executed;
                    App.Regions.Add(region);
                    visualObjects.Add(region);
                    map.Children.Add(region);
                }
                foreach (VisualObject vObject in visualObjects)
                    if (vObject.IsSelected)
                    {
                        var vDevice = vObject as VisualDevice;
                        if (vDevice != null)
                        {
                            // Loaded is unhooked so the device is not placed again if it reloads,
                            // and its mouse handlers are unhooked so the hidden tile takes no
                            // clicks. Its link ends then move to the region.
                            vDevice.Loaded -= device_Loaded;
                            vDevice.SizeChanged -= vdevice_SizeChanged;
                            vDevice.MouseLeftButtonDown -= vDevice.VObject_MouseLeftButtonDown;
                            vDevice.MouseRightButtonDown -= vDevice.VObject_MouseRightButtonDown;
                            vDevice.RemoveFrom(map);
                            region.AddDevice(vDevice);
                            ChangeLinkVisibility(vDevice, Visibility.Hidden);
                        }
                    }
            }
        }

        /// <summary>
        /// Takes the sending device out of its region and back onto the map with its handlers
        /// restored, and redraws its links from its own ports.
        /// </summary>
        private void RemoveFromRegionCommand_Executed(object sender, ExecutedRoutedEventArgs e)
        {
            VisualDevice device = (VisualDevice)sender;
            device.SizeChanged += vdevice_SizeChanged;
            device.MouseLeftButtonDown += device.VObject_MouseLeftButtonDown;
            device.MouseRightButtonDown += device.VObject_MouseRightButtonDown;
            device.Region.RemoveDevice(device);
            map.Children.Add(device);
            ChangeLinkVisibility(device, Visibility.Visible);
        }

        /// <summary>
        /// Opens a region: its tile is collapsed and each member device is shown on the map,
        /// clickable, with its links back on its own ports.
        /// </summary>
        private void ShowRegionCommand_Executed(object sender, ExecutedRoutedEventArgs e)
        {
            VRegion region = (VRegion)sender;
            region.Visibility = Visibility.Collapsed;
            foreach (var vDevice in region.vDevices)
            {
                vDevice.MouseLeftButtonDown += vDevice.VObject_MouseLeftButtonDown;
                vDevice.MouseRightButtonDown += vDevice.VObject_MouseRightButtonDown;
                region.ShowDevice(vDevice);
                map.Children.Add(vDevice);
                ChangeLinkVisibility(vDevice, Visibility.Visible);
            }
        }

        /// <summary>
        /// Closes a region again: the tile is shown, the member devices leave the map, and their
        /// link ends move to the region.
        /// </summary>
        private void HideRegionCommand_Executed(object sender, ExecutedRoutedEventArgs e)
        {
            VRegion region = (VRegion)sender;
            region.Visibility = Visibility.Visible;
            foreach (var vDevice in region.vDevices)
            {
                vDevice.MouseLeftButtonDown -= vDevice.VObject_MouseLeftButtonDown;
                vDevice.MouseRightButtonDown -= vDevice.VObject_MouseRightButtonDown;
                vDevice.RemoveFrom(map);
                region.HideDevice(vDevice);
                ChangeLinkVisibility(vDevice, Visibility.Hidden);
            }
        }

        private void CreateRegionCommand_Executed(object sender, ExecutedRoutedEventArgs e)
        {
        }

        #endregion

        #region Print

        /// <summary>
        /// Prints the whole map scaled to fit the page inside a 30-unit margin, then removes the
        /// scaling.
        /// </summary>
        private void PrintCommand_Executed(object sender, ExecutedRoutedEventArgs e)
        {
            PrintDialog pd = new PrintDialog();

            if (pd.ShowDialog() == true)
            {
                // Printer part
                SelectAllCommand_Executed(sender, e);
                // Resize
                int margin = 30;
                Size size = new Size(pd.PrintableAreaWidth - margin * 2, pd.PrintableAreaHeight - margin * 2);
                // One ratio for both axes keeps the shape: a 756 by 996 printable area and a 2000
                // by 2000 map give min(0.378, 0.498) = 0.378.
                double ratio = Math.Min(size.Width / map.Width, size.Height / map.Height);
                map.LayoutTransform = new ScaleTransform(ratio, ratio);
                map.Measure(size);
                // Place map to margins
                map.Arrange(new Rect(margin, margin, size.Width, size.Height));
                // Print
                pd.PrintVisual(map, "Map");
                // Dropping the transform returns the map to its on-screen size.
                map.LayoutTransform = null;
            }
        }

        #endregion

        #region View

        /// <summary>
        /// Stores the link filter chosen in the combo box and shows only links whose status shares
        /// a flag with it.
        /// </summary>
        private void cbLinkView_SelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            int index = cbLinkView.SelectedIndex;
            switch (index)
            {
                case 0:
                    Properties.Settings.Default.LinkView = LinkStatus.All;
                    break;
                case 1:
                    Properties.Settings.Default.LinkView = LinkStatus.Ethernet;
                    break;
                case 2:
                    Properties.Settings.Default.LinkView = LinkStatus.E1;
                    break;
                case 3:
                    Properties.Settings.Default.LinkView = LinkStatus.NoErrors;
                    break;
                case 4:
                    Properties.Settings.Default.LinkView = LinkStatus.Errors;
                    break;
            }
            foreach (Link link in links)
                link.Visibility = Convert.ToBoolean(link.Status & Properties.Settings.Default.LinkView) ? Visibility.Visible : Visibility.Hidden;
        }

        private void cbDeviceView_SelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            // The tiles and ports follow this setting through their bindings.
            Settings.Default.DeviceView = (DeviceView)cbDeviceView.SelectedIndex;
        }

        #endregion

        #region Settings

        /// <summary>
        /// After the settings dialog is confirmed, the combo boxes are synced to the new settings;
        /// their change handlers then store the view and refresh the links.
        /// </summary>
        private void SettingsCommand_Executed(object sender, ExecutedRoutedEventArgs e)
        {
            SettingsDialog settingsDialog = new SettingsDialog();
            settingsDialog.Owner = this;
            if (settingsDialog.ShowDialog() == true)
            {
                cbDeviceView.SelectedIndex = (int)Settings.Default.DeviceView;
                cbLinkView.SelectedIndex = settingsDialog.cbLinkView.SelectedIndex;
            }
        }

        #endregion

        #region About

        private void AboutCommand_Executed(object sender, ExecutedRoutedEventArgs e)
        {
            AboutDialog aboutDialog = new AboutDialog();
            aboutDialog.Owner = this;
            aboutDialog.ShowDialog();
        }

        #endregion

        #region lpos_update
        /// <summary>
        /// Opens the lpos update dialog for the devices selected right now; region tiles are left
        /// out.
        /// </summary>
        private void LposUpdateCommand_Executed(object sender, ExecutedRoutedEventArgs e)
        {
            List<VisualDevice> vDevices = new List<VisualDevice>();

            vDevices.AddRange(visualObjects.Where(device => device is VisualDevice && device.IsSelected).Select(device => (VisualDevice)device));

            LposUpdateDialog lposUpdateDialog = new LposUpdateDialog(vDevices);
            lposUpdateDialog.Owner = this;
            lposUpdateDialog.ShowDialog();
        }
        #endregion

        #endregion

        #endregion

        /// <summary>
        /// Opens the add button's drop-down menu on a plain left click.
        /// </summary>
        private void btnAddDevice_Click(object sender, RoutedEventArgs e)
        {
            btnAddDevice.ContextMenu.IsOpen = true;
        }
    }
}
