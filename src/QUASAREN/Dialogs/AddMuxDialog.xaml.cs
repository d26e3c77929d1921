/*
 * Builds a new Mux from an IP address typed by the user, plus an ethernet port mask and an E1
 * count. On the first OK click the dialog asks the device itself through Mux.GetConfiguration. If
 * that fails, the Configuration panel is revealed and the next click takes the mask and count from
 * the two combo boxes instead. CbEthernet_OnSelectionChanged keeps the E1 choices in step with the
 * chosen port set. The result is returned through NewMux and DialogResult.
 */
using System;
using System.Net;
using System.Windows;
using System.Windows.Controls;

namespace QUASAREN.Dialogs
{
    public partial class AddMuxDialog
    {
        /// <summary>
        /// Set only when OK produces a Mux that App.Config.Devices does not already contain;
        /// otherwise it stays null.
        /// </summary>
        public Mux NewMux { get; private set; }



        public AddMuxDialog()
        {
            InitializeComponent();
            txtIP.Focus();
        }



        private void btnOk_Click(object sender, RoutedEventArgs e)
        {
            IPAddress remoteIP;
            // An unparsable address returns silently and leaves the dialog open for correction.
            if (!IPAddress.TryParse(txtIP.Text, out remoteIP))
                return;
            // A mask of zero means "no configuration yet" and keeps the dialog open below.
            long ethernetMask = 0;
            int e1Num = 0;

            if (Configuration.Visibility == Visibility.Collapsed)
            {
                // When the query fails, the mask stays 0, so this click ends without closing and
                // the manual panel appears.
                if (!Mux.GetConfiguration(remoteIP, out ethernetMask, out e1Num))
                    Configuration.Visibility = Visibility.Visible;
            }
            else
            {
                // Each listed port number n sets bit n. For example, "0,1" gives 1|2 = 3. The
                // shifts after the first are int, but the 1L operand widens the whole OR to long.
                switch (((ComboBoxItem)(cbEthernet.SelectedItem)).Content.ToString())
                {
                    case "0,1":
                        ethernetMask = (1L << 0) | (1 << 1); break;
                    case "0,1,2,3":
                        ethernetMask = (1L << 0) | (1 << 1) | (1 << 2) | (1 << 3); break;
                    case "0,1,2,3,4,5":
                        ethernetMask = (1L << 0) | (1 << 1) | (1 << 2) | (1 << 3) | (1 << 4) | (1 << 5); break;
                    case "0,2,3":
                        ethernetMask = (1L << 0) | (1 << 2) | (1 << 3); break;
                    case "0,2,3,4,5":
                        ethernetMask = (1L << 0) | (1 << 2) | (1 << 3) | (1 << 4) | (1 << 5); break;
                    case "1,2,3":
                        ethernetMask = (1L << 1) | (1 << 2) | (1 << 3); break;
                    case "1,2,3,4,5":
                        ethernetMask = (1L << 1) | (1 << 2) | (1 << 3) | (1 << 4) | (1 << 5); break;
                    case "2,3":
                        ethernetMask = (1L << 2) | (1 << 3); break;
                    case "2,3,4,5":
                        ethernetMask = (1L << 2) | (1 << 3) | (1 << 4) | (1 << 5); break;
                    case "24FE":
                        ethernetMask = 0x3FFFFFF; break;
                    case "32FE":
                        ethernetMask = 0xFFFFFFFFFL; break;
                }
                // The E1 list always holds numeric strings (see CbEthernet_OnSelectionChanged), so
                // Convert.ToInt32 parses its text.
                e1Num = Convert.ToInt32(((ComboBoxItem)(cbE1.SelectedItem)).Content);
            }

            if (ethernetMask != 0)
            {
                Mux newMux = new Mux(remoteIP, ethernetMask, e1Num);
                // A duplicate device still closes the dialog, but with DialogResult false and
                // NewMux left null.
                if (!App.Config.Devices.Contains(newMux))
                {
                    NewMux = newMux;
                    DialogResult = true;
                }
                else
                    DialogResult = false;
                Close();
            }
        }

        private void CbEthernet_OnSelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            // The handler can run while InitializeComponent is still loading the XAML, before cbE1
            // is assigned.
            if (cbE1 == null) return;
            // The E1 list is rebuilt for each port set: the two-port/three-port/four-port sets
            // offer up to 24, the six-port-style sets up to 8, and "24FE"/"32FE" up to 4.
            cbE1.Items.Clear();
            switch (((ComboBoxItem)(cbEthernet.SelectedItem)).Content.ToString())
            {
                case "0,1":
                case "0,1,2,3":
                case "0,2,3":
                case "1,2,3":
                case "2,3":
                    cbE1.Items.Add(new ComboBoxItem { Content = "0" });
                    cbE1.Items.Add(new ComboBoxItem { Content = "2" });
                    cbE1.Items.Add(new ComboBoxItem { Content = "4" });
                    cbE1.Items.Add(new ComboBoxItem { Content = "8" });
                    cbE1.Items.Add(new ComboBoxItem { Content = "16" });
                    cbE1.Items.Add(new ComboBoxItem { Content = "24" });
                    break;
                case "0,1,2,3,4,5":
                case "0,2,3,4,5":
                case "1,2,3,4,5":
                case "2,3,4,5":
                    cbE1.Items.Add(new ComboBoxItem { Content = "0" });
                    cbE1.Items.Add(new ComboBoxItem { Content = "2" });
                    cbE1.Items.Add(new ComboBoxItem { Content = "4" });
                    cbE1.Items.Add(new ComboBoxItem { Content = "8" });
                    break;
                case "24FE":
                case "32FE":
                    cbE1.Items.Add(new ComboBoxItem { Content = "0" });
                    cbE1.Items.Add(new ComboBoxItem { Content = "2" });
                    cbE1.Items.Add(new ComboBoxItem { Content = "4" });
                    break;
            }

            // This resets the choice to the first entry, "0", so cbE1 has a selection whenever OK
            // reads it.
            cbE1.SelectedIndex = 0;
        }

        private void btnCancel_Click(object sender, RoutedEventArgs e)
        {
            DialogResult = false;
            Close();
        }
    }
}
