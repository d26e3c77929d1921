/*
 * Edits a device's management VLAN as one packed number in a text box, mirrored by lists for its
 * ID and priority; each side updates the other.
 */
using System.Windows;
using System.Windows.Controls;

namespace QUASAREN.Dialogs.Settings
{
	/// <summary>
	/// Interaction logic for DeviceVlanSettings.xaml
	/// </summary>
	public partial class DeviceVlanSettings
	{
		public DeviceVlanSettings(Mux mux) : base("VLAN управления", mux.IP, mux.VlanParameters)
		{
			InitializeComponent();
			for (int i = 0; i < 4095; i++)
			{
				pID.Items.Add(i);
			}
			InitializeBinding();
		}

		private void pVlan_TextChanged(object sender, TextChangedEventArgs e)
		{
			int v;
			if (!int.TryParse(pVlan.Text, out v))
				return;
			// Bits 0–11 give the ID and bits 13–15 the priority; e.g. 40965 gives ID 5, priority
			// 5.
			pID.SelectedIndex = (v & 0x0FFF);
			pPriority.SelectedIndex = (v >> 13) & 7;
		}

		private void pVlan_SelectionChanged(object sender, SelectionChangedEventArgs e)
		{
			var id = pID.SelectedIndex;
			var priority = pPriority.SelectedIndex;
			// Bit 12 is left zero.
			pVlan.Text = (id | (priority<<13)).ToString();
			pVlan.Focus();
			((UIElement)sender).Focus();
		}
	}
}
