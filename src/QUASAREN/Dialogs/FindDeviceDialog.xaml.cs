/*
 * A non-modal search box that forwards the typed name to its owner MainWindow, which performs the
 * search.
 */
using System.Windows;
using System.Windows.Controls;

namespace QUASAREN.Dialogs
{
    public partial class FindDeviceDialog
    {
        public FindDeviceDialog()
        {
            InitializeComponent();
            txtName.Focus();
        }

        /// <summary>
        /// The dialog stays open after each search so it can be repeated. Owner must be a
        /// MainWindow, or the cast throws.
        /// </summary>
        private void btnFind_Click(object sender, RoutedEventArgs e)
        {
            ((MainWindow)Owner).FindText = txtName.Text;
            ((MainWindow)Owner).FindDevice();
        }

        private void btnClose_Click(object sender, RoutedEventArgs e)
        {
            Close();
        }
    }
}
