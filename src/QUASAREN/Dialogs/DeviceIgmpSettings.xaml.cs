/*
 * Builds the IGMP and MVR settings page for one Mux from its address and IgmpParameters, adding 36
 * port rows in code before InitializeBinding runs. Each row shows only when its hidden per-port
 * enable checkbox is visible. The global IGMP checkbox handlers show or hide every grid child at
 * once.
 */
using System.Windows;
using System.Windows.Controls;
using System.Windows.Data;
using QUASAREN.ValueConvertors;

namespace QUASAREN.Dialogs
{
	public partial class DeviceIgmpSettings : Settings.SettingsControl
	{
		public DeviceIgmpSettings(Mux mux)
			: base("Настройки протокола IGMP и MVR", mux.IP, mux.IgmpParameters)
		{
			InitializeComponent();

			// Fills the MVR VLAN list with 0 through 4095, which is 4096 entries.
			for (var i = 0; i < 4096; i++)
			{
				pMvrVlan.Items.Add(i);
			}

			for (var i = 0; i < 36; i++)
			{
				// The row's controls copy Visibility from the port's enable checkbox
				// pIgmpEnabled{i}, which starts Collapsed, so the row stays hidden until that
				// checkbox is shown.
				var b = new Binding(string.Format("pIgmpEnabled{0}", i))
				{
					ElementName = string.Format("pIgmpEnabled{0}", i),
					Path = new PropertyPath("Visibility")
				};

				var settingName = new TextBlock();
				settingName.Style = (Style)FindResource("StyleSettingsName");
				settingName.SetBinding(VisibilityProperty, b);
				settingName.Text = string.Format("Порт {0}", i);
				Grid.SetColumn(settingName, 0);
				// Port i sits at grid row 5 + i, so port 0 is row 5.
				Grid.SetRow(settingName, 5 + i);
				Grid.Children.Add(settingName);

				var enabled = new CheckBox();
				enabled.Style = (Style)FindResource("StyleCheckBoxTable");
				enabled.Visibility = Visibility.Collapsed;
				Grid.SetColumn(enabled, 1);
				Grid.SetRow(enabled, 5 + i);
				Grid.Children.Add(enabled);
				// Registering the name lets the ElementName bindings and other by-name lookups
				// find controls that were made in code.
				Grid.RegisterName(string.Format("pIgmpEnabled{0}", i), enabled);

				var fastLeave = new CheckBox();
				fastLeave.Style = (Style)FindResource("StyleCheckBoxTable");
				fastLeave.SetBinding(VisibilityProperty, b);
				Grid.SetColumn(fastLeave, 2);
				Grid.SetRow(fastLeave, 5 + i);
				Grid.Children.Add(fastLeave);
				Grid.RegisterName(string.Format("pIgmpFastLeave{0}", i), fastLeave);

				var mvrMode = new ComboBox();
				mvrMode.Style = (Style)FindResource("StyleComboBox");
				mvrMode.SetBinding(VisibilityProperty, b);
				mvrMode.Items.Add("Source");
				mvrMode.Items.Add("Receiver");
				Grid.SetColumn(mvrMode, 3);
				Grid.SetRow(mvrMode, 5 + i);
				Grid.Children.Add(mvrMode);
				Grid.RegisterName(string.Format("pMvrMode{0}", i), mvrMode);
			}
			InitializeBinding();
		}

		private void pIgmpEnabled_Checked(object sender, RoutedEventArgs e)
		{
			foreach (UIElement item in Grid.Children)
			{
				item.Visibility = Visibility.Visible;
			}
		}

		private void pIgmpEnabled_Unchecked(object sender, RoutedEventArgs e)
		{
			// Hides every grid child, then shows only the IGMP switch, its caption and the device
			// settings caption again, so IGMP can be turned back on.
			foreach (UIElement item in Grid.Children)
			{
				item.Visibility = Visibility.Hidden;
			}
			IgmpEnabledText.Visibility = Visibility.Visible;
			pIgmpEnabled.Visibility = Visibility.Visible;
			DeviceSettingsText.Visibility = Visibility.Visible;
		}
	}
}
