/*
 * Shows the IP address page for one Mux, where three radio handlers switch which address fields
 * are editable or shown.
 */
using System.Windows;

namespace QUASAREN.Dialogs.Settings
{
	public partial class DeviceIPSettings
	{
		public DeviceIPSettings(Mux mux)
			: base("Настройки IP адреса", mux.IP, mux.IPParameters)
		{
			InitializeComponent();
			InitializeBinding();

			// Selects manual mode when the page opens.
			btnManual.IsChecked = true;
		}

		private void btnManual_Checked(object sender, RoutedEventArgs e)
		{
			pIP.IsReadOnly = false;
			pMask.IsReadOnly = false;
			pGateway.IsReadOnly = false;
			txtStartIP.Visibility = Visibility.Collapsed;
			txtEndIP.Visibility = Visibility.Collapsed;
		}

		private void btnDHCP_Checked(object sender, RoutedEventArgs e)
		{
			// In DHCP mode the address, mask and gateway are read-only, and the range fields stay
			// collapsed.
			pIP.IsReadOnly = true;
			pMask.IsReadOnly = true;
			pGateway.IsReadOnly = true;
			txtStartIP.Visibility = Visibility.Collapsed;
			txtEndIP.Visibility = Visibility.Collapsed;
		}

		private void btnDiapasone_Checked(object sender, RoutedEventArgs e)
		{
			// Range mode locks the address and shows the start and end range fields.
			pIP.IsReadOnly = true;
			pMask.Visibility = Visibility.Visible;
			pGateway.Visibility = Visibility.Visible;
			txtStartIP.Visibility = Visibility.Visible;
			txtEndIP.Visibility = Visibility.Visible;
		}
	}
}
