/*
 * Draws a connection between two port visuals as a line on the map canvas, with end points bound
 * to each port's Centre. Its colour and Status come from the link status of both underlying ports,
 * worked out again whenever either raises LinkStateChanged and once at construction. E1 links are
 * drawn dashed. ChangePort rebinds one end to another port visual, and RemoveFrom detaches the
 * line and its handlers.
 */
using System;
using System.Windows.Controls;
using System.Windows.Media;
using System.Windows.Shapes;
using System.Windows.Data;
using System.Windows;
using System.Windows.Input;

namespace QUASAREN
{
    public class Link
    {
        /// <summary>
        /// The only visual the link owns; the Visibility property passes straight through to it.
        /// </summary>
        private readonly Line line;

        public VPort VPort1 { get; private set; }
        public VPort VPort2 { get; private set; }

        public LinkStatus Status { get; private set; }

        public Visibility Visibility
        {
            get { return line.Visibility; }
            set { line.Visibility = value; }
        }

        public Link(Canvas map, VPort port1, VPort port2)
        {
            this.VPort1 = port1;
            this.VPort2 = port2;

            // Every link gets the same stroke, caps and opacity; only the first port's type
            // decides dashing.
            line = new Line() { StrokeThickness = 4, StrokeStartLineCap = PenLineCap.Round, StrokeEndLineCap = PenLineCap.Round, Opacity = 0.8 };
            if (VPort1.Type == PortType.E1)
            {
                // Dash lengths scale with the 4-pixel stroke, giving 12-pixel dashes and 8-pixel
                // gaps.
                line.StrokeDashArray = new DoubleCollection() { 3, 2 };

                line.StrokeDashCap = PenLineCap.Round;
            }

            // Both ports feed the same handler, so a change at either end recomputes the whole
            // link.
            VPort1.Port.LinkStateChanged += new EventHandler(Port_LinkStateChanged);
            VPort2.Port.LinkStateChanged += new EventHandler(Port_LinkStateChanged);

            // The ends are bound to the ports' Centre rather than copied once, so the line follows
            // the ports as they move.
            Binding binding = new Binding() { Source = port1, Path = new PropertyPath("Centre.X") };
            line.SetBinding(Line.X1Property, binding);
            binding = new Binding() { Source = port1, Path = new PropertyPath("Centre.Y") };
            line.SetBinding(Line.Y1Property, binding);
            binding = new Binding() { Source = port2, Path = new PropertyPath("Centre.X") };
            line.SetBinding(Line.X2Property, binding);
            binding = new Binding() { Source = port2, Path = new PropertyPath("Centre.Y") };
            line.SetBinding(Line.Y2Property, binding);

            map.Children.Add(line);
            Panel.SetZIndex(line, 2);
            // Marking MouseDown handled keeps a click on the line from bubbling up to the canvas.
            line.MouseDown += (sender, e) => { e.Handled = true; };

            // A first call with null arguments sets Status and colour from the ports' current
            // state.
            Port_LinkStateChanged(null, null);
   
        }

      
        delegate void BackgroundChangeDelegate(Brush brush);

        /// <summary>
        /// Stroke belongs to a UI element, so the handler queues this method through the
        /// application dispatcher rather than setting the stroke directly.
        /// </summary>
        private void BackgroundChange(Brush brush)
        {
            line.Stroke = brush;
        }

        void Port_LinkStateChanged(object sender, EventArgs e)
        {
            // Combining both ends with OR means a flag set on either port is set on the link, so
            // LinkDown on one end makes the whole link down.
            Status = VPort1.Port.LinkStatus | VPort2.Port.LinkStatus;
            // LinkDown comes first: Errors is cleared and the line turns light grey whatever other
            // flags are set; the error check runs only when the link is up.
            if (Convert.ToBoolean(Status & LinkStatus.LinkDown))
            {
                Status &= ~LinkStatus.Errors;
                Application.Current.Dispatcher.BeginInvoke(new BackgroundChangeDelegate(BackgroundChange), Brushes.LightGray);
            }
            else
                if (Convert.ToBoolean(Status & LinkStatus.Errors))
                {
                    // A link with errors on either end keeps Errors and loses NoErrors.
                    Status &= ~LinkStatus.NoErrors;
                    Application.Current.Dispatcher.BeginInvoke(new BackgroundChangeDelegate(BackgroundChange), Brushes.Pink);
                }
                else
                {
                    // With neither LinkDown nor Errors set, NoLoopback is cleared from Status and
                    // the line turns light green.
                    Status &= ~LinkStatus.NoLoopback;
                    Application.Current.Dispatcher.BeginInvoke(new BackgroundChangeDelegate(BackgroundChange), Brushes.LightGreen);
                }
            }

        private void line_MouseLeftButtonDown(object sender, MouseEventArgs e)
        {
            e.Handled = true;
            if (VisualTreeHelper.HitTest(VPort1, e.GetPosition(line)) != null)
                DragDrop.DoDragDrop(VPort1, VPort1, DragDropEffects.Move);
            else
                if (VisualTreeHelper.HitTest(VPort2, e.GetPosition(line)) != null)
                    DragDrop.DoDragDrop(VPort2, VPort2, DragDropEffects.Move);
        }

        public void ChangePort(VPort oldPort, VPort newPort)
        {
            // Only the bindings of the matching end are replaced; VPort1, VPort2 and the
            // LinkStateChanged subscriptions still refer to oldPort, and nothing changes if
            // neither end is oldPort.
            if (VPort1 == oldPort)
            {
                Binding binding = new Binding() { Source = newPort, Path = new PropertyPath("Centre.X") };
                line.SetBinding(Line.X1Property, binding);
                binding = new Binding() { Source = newPort, Path = new PropertyPath("Centre.Y") };
                line.SetBinding(Line.Y1Property, binding);
            }
            else
                if (VPort2 == oldPort)
                {
                    Binding binding = new Binding() { Source = newPort, Path = new PropertyPath("Centre.X") };
                    line.SetBinding(Line.X2Property, binding);
                    binding = new Binding() { Source = newPort, Path = new PropertyPath("Centre.Y") };
                    line.SetBinding(Line.Y2Property, binding);
                }
        }

        public void RemoveFrom(Canvas map)
        {
            // The ports outlive the link: it stops following their state.
            VPort1.Port.LinkStateChanged -= Port_LinkStateChanged;
            VPort2.Port.LinkStateChanged -= Port_LinkStateChanged;
            // The bindings to the port visuals stay on the detached line; only its place on the
            // canvas is removed.
            map.Children.Remove(line);
        }
    }
}
