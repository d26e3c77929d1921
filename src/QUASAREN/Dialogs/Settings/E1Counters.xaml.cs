/*
 * Opens a counters window titled with an E1 port's number and binds four item lists to the port's
 * LiuCounters, PktCounters, TimeCounters and StateCounters properties. InitializeComponent must
 * run first because it creates the named lists that the bindings attach to.
 */
#region

using System.Windows;
using System.Windows.Controls;
using System.Windows.Data;

#endregion

namespace QUASAREN.Dialogs.Settings
{
    public partial class E1Counters
    {
        public E1Counters(E1Port port) : base(string.Format("Порт {0}", port.Number), port)
        {
            InitializeComponent();
            // b is reused for each of the four bindings. SetBinding has already been handed the
            // earlier Binding object, so pointing b at a new one leaves the earlier binding
            // unchanged.
            var b = new Binding
            {
                Source = port,
                Path = new PropertyPath("LiuCounters")
            };
            pLiuCounters.SetBinding(ItemsControl.ItemsSourceProperty, b);

            b = new Binding
            {
                Source = port,
                Path = new PropertyPath("PktCounters")
            };
            pPktCounters.SetBinding(ItemsControl.ItemsSourceProperty, b);

            b = new Binding
            {
                Source = port,
                Path = new PropertyPath("TimeCounters")
            };
            pTimeCounters.SetBinding(ItemsControl.ItemsSourceProperty, b);

            b = new Binding
            {
                Source = port,
                Path = new PropertyPath("StateCounters")
            };
            pStateCounters.SetBinding(ItemsControl.ItemsSourceProperty, b);
        }
    }
}
