/*
 * Builds a counters settings panel for one Ethernet port, giving the base control a title, the
 * port's IP and its counter parameters.
 */
using System;
using System.Windows;
using System.Windows.Automation;
using System.Windows.Controls;

namespace QUASAREN.Dialogs.Settings
{
    /// <summary>
    /// Interaction logic for EthernetCounters.xaml
    /// </summary>
    public partial class EthernetCounters : SettingsControl
    {
        /// <summary>
        /// The title is "Порт" followed by the port number, so port 3 gives "Порт 3".
        /// </summary>
        public EthernetCounters(MuxEthernetPort port) : base(String.Format("Порт {0}", port.Number), port.IP, port.CountersParameters)
        {            
            InitializeComponent();
            InitializeBinding();
        }
    }
}
