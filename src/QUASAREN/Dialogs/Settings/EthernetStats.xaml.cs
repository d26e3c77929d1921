/*
 * Shows a read-only Ethernet port status page for one Mux, built from its EthernetStatusParameters
 * with 36 port rows added in code.
 */
using System.Windows;
using System.Windows.Controls;
using System.Windows.Data;
using QUASAREN.ValueConvertors;

namespace QUASAREN.Dialogs.Settings
{
	public partial class EthernetStats
	{
		public EthernetStats(Mux mux)
			: base("Состояния Ethernet-портов", mux.IP, mux.EthernetStatusParameters)
		{
			InitializeComponent();

			for (var i = 0; i < 36; i++)
			{
				// A port's label is tied to the Visibility of its status text, which starts
				// collapsed, so only ports whose status is shown get a visible row.
				var b = new Binding(string.Format("pTextStatus{0}", i))
				{
					ElementName = string.Format("pTextStatus{0}", i),
					Path = new PropertyPath("Visibility")
				};

				var settingName = new TextBlock();
				settingName.Style = (Style)FindResource("StyleSettingsName");
				settingName.SetBinding(VisibilityProperty, b);
				settingName.Text = string.Format("Порт {0}", i);
				Grid.SetColumn(settingName, 0);
				Grid.SetRow(settingName, i);
				Grid.Children.Add(settingName);

				var status = new TextBlock();
				status.Style = (Style)FindResource("StyleSettingsValue");
				status.Visibility = Visibility.Collapsed;
				Grid.SetColumn(status, 1);
				Grid.SetRow(status, i);
				Grid.Children.Add(status);

				// The label binding looks up this pTextStatus{i} name.
				Grid.RegisterName(string.Format("pTextStatus{0}", i), status);
			}
			InitializeBinding();
		}
	}
}
