using System;
using System.Windows;

namespace QUASAREN.Dialogs
{
    /// <summary>
    /// Edits the application settings; OK writes and saves them, Cancel leaves them as they were.
    /// </summary>
    public partial class SettingsDialog : Window
    {
        // The item order of cbLogLevel and cbLinkView, as in LogDialog and the main window.
        private static readonly LogLevel[] logLevels = { LogLevel.Program, LogLevel.Device, LogLevel.Link, LogLevel.All };
        private static readonly LinkStatus[] linkViews = { LinkStatus.All, LinkStatus.Ethernet, LinkStatus.E1, LinkStatus.NoErrors, LinkStatus.Errors };

        public SettingsDialog()
        {
            InitializeComponent();
            chkWorkOnline.IsChecked = Properties.Settings.Default.WorkOnline;
            nudSnmpTimeout.Value = Properties.Settings.Default.SnmpTimeout;
            // A level that is not listed shows as All, as in LogDialog.
            int index = Array.IndexOf(logLevels, Properties.Settings.Default.LogLevel);
            cbLogLevel.SelectedIndex = index < 0 ? logLevels.Length - 1 : index;
            nudMaxLogSize.Value = Properties.Settings.Default.MaxLogSize;
            cbLinkView.SelectedIndex = Array.IndexOf(linkViews, Properties.Settings.Default.LinkView);
            cbDeviceView.SelectedIndex = (int)Properties.Settings.Default.DeviceView;
            chkOpenLastMap.IsChecked = Properties.Settings.Default.OpenLastMap;
        }

        private void btnOk_Click(object sender, RoutedEventArgs e)
        {
            Properties.Settings.Default.WorkOnline = chkWorkOnline.IsChecked == true;
            Properties.Settings.Default.SnmpTimeout = nudSnmpTimeout.Value;
            Properties.Settings.Default.LogLevel = logLevels[cbLogLevel.SelectedIndex];
            Properties.Settings.Default.MaxLogSize = nudMaxLogSize.Value;
            if (cbLinkView.SelectedIndex >= 0)
                Properties.Settings.Default.LinkView = linkViews[cbLinkView.SelectedIndex];
            if (cbDeviceView.SelectedIndex >= 0)
                Properties.Settings.Default.DeviceView = (DeviceView)cbDeviceView.SelectedIndex;
            Properties.Settings.Default.OpenLastMap = chkOpenLastMap.IsChecked == true;
            Properties.Settings.Default.Save();
            DialogResult = true;
            Close();
        }
    }
}
