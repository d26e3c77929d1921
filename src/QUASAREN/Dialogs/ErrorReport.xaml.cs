/*
 * WPF window that shows error text supplied by the caller.
 */
using System.Windows;

namespace QUASAREN.Dialogs
{
    public partial class ErrorReport : Window
    {
        public ErrorReport()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Calls this() first so InitializeComponent creates Info before its text is set.
        /// </summary>
        public ErrorReport(string info) : this()
        {
            Info.Text = info;
        }
    }
}
