/*
 * Collects an IP address and an Ethernet port count from the user. It turns the count into a port
 * bit mask and, when the pair is valid and not yet configured, exposes it as NewDevice with
 * DialogResult true. Invalid input keeps the dialog open, while a device already in the
 * configuration, or Cancel, closes it with false.
 */
using System;
using System.Windows;
using System.Windows.Controls;
using QUASAREN.Snmp;

namespace QUASAREN.Dialogs
{
    /// <summary>Диалоговое окно добавления устройства</summary>
    public partial class AddDeviceDialog : Window
    {
        #region Properties

        /// <summary>Новое устройство</summary>
        public Device NewDevice { get; private set; }

        #endregion

        /// <summary>Конструктор диалогового окна добавления</summary>
        public AddDeviceDialog()
        {
            InitializeComponent();
            // Puts the caret in the address field when the dialog opens.
            txtIP.Focus();
        }

        /// <summary>Кнопка ок</summary>
        /// <param name="sender">Объект</param>
        /// <param name="e">Параметры маршрутизации</param>
        private void btnOk_Click(object sender, RoutedEventArgs e)
        {
            System.Net.IPAddress ip;
            // An unparsable address or a missing port choice returns without closing, so the user
            // can correct the input.
            if (!System.Net.IPAddress.TryParse(txtIP.Text, out ip)) return;
            if (cbEthernet.SelectedItem == null) return;
            Int64 ethernet = 0;

            // The count n becomes a mask with the low n bits set, e.g. "8" gives 255 and "32"
            // gives 4294967295, which is why Int64 is used; any other text leaves 0 and the dialog
            // stays open.
            switch (((ComboBoxItem)cbEthernet.SelectedItem).Content.ToString())
            {
                case "1": ethernet = 1; break;
                case "2": ethernet = 3; break;
                case "4": ethernet = 15; break;
                case "6": ethernet = 63; break;
                case "8": ethernet = 255; break;
                case "12": ethernet = 4095; break;
                case "16": ethernet = 65535; break;
                case "20": ethernet = 1048575; break;
                case "24": ethernet = 16777215; break;
                case "28": ethernet = 268435455; break;
                case "32": ethernet = 4294967295; break;
            }
            if (ethernet != 0)
            {
                Device device = new Device(ip, ethernet);
                // Contains and Device equality decide what counts as a duplicate; in that case
                // NewDevice stays null.
                if (!App.Config.Devices.Contains(device))
                {
                    NewDevice = device;
                    DialogResult = true;
                }
                else { DialogResult = false; }
                Close();
            }
        }

        /// <summary>Кнопка Cancel</summary>
        /// <param name="sender">Объект</param>
        /// <param name="e">Параметры маршрутизации</param>
        private void btnCancel_Click(object sender, RoutedEventArgs e)
        {
            DialogResult = false;
            Close();
        }
    }
}
