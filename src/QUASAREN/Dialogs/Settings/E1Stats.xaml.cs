/*
 * Shows a read-only E1 port status page for one Mux, built from its E1StatusParameters with 24
 * port rows added in code.
 */
using System.Windows;
using System.Windows.Controls;
using System.Windows.Data;
using QUASAREN.ValueConvertors;

namespace QUASAREN.Dialogs.Settings
{
	public partial class E1Stats
	{
		public E1Stats(Mux mux)
			: base("Состояния E1-портов", mux.IP, mux.E1StatusParameters)
		{
			InitializeComponent();

			for (var i = 0; i < 24; i++)
			{
				// Each port label copies Visibility from its status text pTextStatus{i}, which
				// starts Collapsed, so a port's row shows only once its status text is made
				// visible.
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
				// Port i is grid row i, starting at row 0.
				Grid.SetRow(settingName, i);
				Grid.Children.Add(settingName);

				var status = new TextBlock();
				status.Style = (Style)FindResource("StyleSettingsValue");
				status.Visibility = Visibility.Collapsed;
				Grid.SetColumn(status, 1);
				Grid.SetRow(status, i);
				Grid.Children.Add(status);

				Grid.RegisterName(string.Format("pTextStatus{0}", i), status);
			}
			InitializeBinding();
		}
	}
}
