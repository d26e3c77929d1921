/*
 * Builds the DHCP relay settings page for one Mux from its DhcpParameters, adding 36 port rows in
 * code before InitializeBinding runs.
 */
using System.Windows;
using System.Windows.Controls;
using System.Windows.Data;
using QUASAREN.ValueConvertors;

namespace QUASAREN.Dialogs.Settings
{
	public partial class DeviceDhcpSettings
	{
		public DeviceDhcpSettings(Mux mux)
			: base("Настройки DHCP relay", mux.IP, mux.DhcpParameters)
		{
			InitializeComponent();

			for (var i = 0; i < 36; i++)
			{
				// The row's label and relay mode list copy Visibility from the port's trusted
				// checkbox, which starts Collapsed, so the row appears only once that checkbox is
				// shown.
				var b = new Binding(string.Format("pDhcpTrusted{0}", i))
				{
					ElementName = string.Format("pDhcpTrusted{0}", i),
					Path = new PropertyPath("Visibility")
				};

				var settingName = new TextBlock();
				settingName.Style = (Style)FindResource("StyleSettingsName");
				settingName.SetBinding(VisibilityProperty, b);
				settingName.Text = string.Format("Порт {0}", i);
				Grid.SetColumn(settingName, 0);
				// Port i uses grid row 6 + i, so port 0 is row 6.
				Grid.SetRow(settingName, 6 + i);
				Grid.Children.Add(settingName);

				var portMode = new ComboBox();
				portMode.Style = (Style)FindResource("StyleComboBox");
				portMode.SetBinding(VisibilityProperty, b);
				// The relay mode choices sit at indexes 0 No, 1 Trunk and 2 User.
				portMode.Items.Add("No");
				portMode.Items.Add("Trunk");
				portMode.Items.Add("User");
				Grid.SetColumn(portMode, 1);
				Grid.SetRow(portMode, 6 + i);
				Grid.Children.Add(portMode);
				Grid.RegisterName(string.Format("pDhcpRelay{0}", i), portMode);

				var enabled = new CheckBox();
				enabled.Style = (Style)FindResource("StyleCheckBoxTable");
				enabled.Visibility = Visibility.Collapsed;
				Grid.SetColumn(enabled, 2);
				Grid.SetRow(enabled, 6 + i);
				Grid.Children.Add(enabled);
				Grid.RegisterName(string.Format("pDhcpTrusted{0}", i), enabled);
			}
			InitializeBinding();
		}
	}
}
