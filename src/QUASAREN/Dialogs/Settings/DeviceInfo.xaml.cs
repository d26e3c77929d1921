/*
 * Shows a Mux's info parameters under a fixed header. Binding runs after InitializeComponent so
 * that the named controls exist.
 */
using System.Windows;
using System.Windows.Controls;
using QUASAREN.Snmp;

namespace QUASAREN.Dialogs.Settings
{
    public partial class DeviceInfo
    {
        public DeviceInfo(Mux mux) : base("Информация об устройстве", mux.IP, mux.InfoParameters)
        {
            InitializeComponent();
            InitializeBinding();
        }
    }
}
