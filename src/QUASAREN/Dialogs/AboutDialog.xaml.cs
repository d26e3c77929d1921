/*
 * About window that fills the version text from the running assembly and opens clicked hyperlinks
 * through the shell.
 */
using System;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Documents;
using System.Reflection;

namespace QUASAREN.Dialogs {
	/// <summary>
	/// Логика взаимодействия для AboutDialog.xaml
	/// </summary>
	public partial class AboutDialog : System.Windows.Window {
		public AboutDialog() {
			InitializeComponent();
			Version version = Assembly.GetExecutingAssembly().GetName().Version;
			txtVersion.Text = string.Format("version {0}.{1}.{2}", version.Major, version.Minor, version.Build);
		}

		private void link_Click(object sender, System.Windows.RoutedEventArgs e) {
			System.Diagnostics.Process.Start(((Hyperlink)sender).NavigateUri.ToString());
		}
	}
}
