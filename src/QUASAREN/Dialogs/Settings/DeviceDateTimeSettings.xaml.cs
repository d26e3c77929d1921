using System.Windows;
using System.Windows.Controls;

namespace QUASAREN.Dialogs.Settings {
	/// <summary>
	/// Логика взаимодействия для DeviceDateTimeSettings.xaml
	/// </summary>
	public partial class DeviceDateTimeSettings : SettingsControl {
		readonly Mux mux;
		public DeviceDateTimeSettings(Mux mux)
			: base("Настройки даты и времени", mux.IP, mux.DateTimeParameters) {
			this.mux = mux;
			InitializeComponent();
			// Offers periods 0 through 30 inclusive, 31 items.
			for (int i = 0; i <= 30; i++)
				pSynchroPeriod.Items.Add(i);		
			// Zones -12 to +12: TimeZoneConverter shifts a zone by 12 to its position.
			for (int i = -12; i <= 12; i++)
				pTimeZone.Items.Add(i);
			// Runs after InitializeComponent and after the period list is filled, so bound
			// controls and items exist.
			InitializeBinding();
		}

		private void btnSetTime_Click(object sender, RoutedEventArgs e) {
			mux.SetCurrentTime();
		}

		private void btnSynchroNow_Click(object sender, RoutedEventArgs e) {
			mux.SynchroTimeNow();
		}
	}
}
