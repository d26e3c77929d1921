/*
 * A settings panel for a Mux's access parameters, with a global/local access choice and a 32-row
 * table of IP/mask pairs.
 */
using System.Windows;
using System.Windows.Controls;
using System.Windows.Data;
using QUASAREN.Snmp;

namespace QUASAREN.Dialogs.Settings
{
    public partial class DeviceAccessSettings
    {
        public DeviceAccessSettings(Mux mux) : base("Настройка доступа к устройству", mux.IP, mux.AccessParameters)
        {
            InitializeComponent();

            Binding visibility = new Binding { ElementName = "lblIPList", Path = new PropertyPath("Visibility") };
            Style textBox = (Style)FindResource("StyleTextBox");
            // Each row i goes in grid row 2+i, with the IP in column 1 and the mask in column 2.
            // The boxes are registered as pAccessIP{i}/pAccessMask{i} so that InitializeBinding's
            // FindName can match them to parameters of those names. This is why the loop must
            // finish before InitializeBinding runs.
            for (int i = 0; i < 32; ++i)
            {
                TextBox newText = new TextBox { Style = textBox };
                // All 64 boxes share one binding to lblIPList.Visibility, so they hide and show
                // together with that label.
                newText.SetBinding(VisibilityProperty, visibility);
                Grid.SetColumn(newText, 1);
                Grid.SetRow(newText, 2 + i);
                Grid.Children.Add(newText);
                Grid.RegisterName(string.Format("pAccessIP{0}", i), newText);
                newText = new TextBox { Style = textBox };
                newText.SetBinding(VisibilityProperty, visibility);
                Grid.SetColumn(newText, 2);
                Grid.SetRow(newText, 2 + i);
                Grid.Children.Add(newText);
                Grid.RegisterName(string.Format("pAccessMask{0}", i), newText);
            }

            InitializeBinding();
        }

        /// <summary>
        /// The two check boxes act as a mutually exclusive pair, and the IP table is hidden while
        /// global access is on.
        /// </summary>
        private void pAccessGlobal_Checked(object sender, RoutedEventArgs e)
        {
            pAccessLocal.IsChecked = false;
            lblIPList.Visibility = Visibility.Collapsed;
        }

        private void pAccessGlobal_Unchecked(object sender, RoutedEventArgs e)
        {
            lblIPList.Visibility = Visibility.Visible;
        }

        private void pAccessLocal_Checked(object sender, RoutedEventArgs e)
        {
            // Unchecking pAccessGlobal here raises its Unchecked handler, which makes the IP table
            // visible again.
            pAccessGlobal.IsChecked = false;
        }
    }
}
