/*
 * Shows the program log in a list and lets the user pick the log level. The constructor binds the
 * list to App.Log's ShowLog property and selects the combo entry that matches the saved level.
 * Changing the selection writes the matching level back to the settings.
 */
using System.Windows;
using System.Windows.Controls;
using System.Windows.Data;

namespace QUASAREN.Dialogs {
    /// <summary>
    /// Interaction logic for LogDialog.xaml
    /// </summary>
    public partial class LogDialog : Window {
        public LogDialog() {
            InitializeComponent();

            Binding binding         = new Binding() {
                Source              = App.Log,
                Path                = new PropertyPath("ShowLog")
            };
            logGrid.SetBinding(ListView.ItemsSourceProperty, binding);

            // Combo index 0 is Program, 1 is Device and 2 is Link; any other saved level shows as
            // index 3.
            switch (Properties.Settings.Default.LogLevel) {
                case LogLevel.Program: cbLogLevel.SelectedIndex = 0; break;
                case LogLevel.Device: cbLogLevel.SelectedIndex = 1; break;
                case LogLevel.Link: cbLogLevel.SelectedIndex = 2; break;
                default: cbLogLevel.SelectedIndex = 3; break;
            }
        }

        private void cbLogLevel_SelectionChanged(object sender, SelectionChangedEventArgs e) {
            // Index 3 or any index outside 0..2, such as -1 when nothing is selected, stores All.
            switch (cbLogLevel.SelectedIndex) {
                case 0: Properties.Settings.Default.LogLevel = LogLevel.Program;
                    break;
                case 1: Properties.Settings.Default.LogLevel = LogLevel.Device;
                    break;
                case 2: Properties.Settings.Default.LogLevel = LogLevel.Link;
                    break;
                default: Properties.Settings.Default.LogLevel = LogLevel.All;
                    break;
            }
        }
    }
}
