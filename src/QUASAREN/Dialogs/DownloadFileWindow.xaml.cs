/*
 * Downloads the given URI into tmp.zip in the current working directory while the window shows the
 * address and a progress bar. When the transfer ends, the file is renamed after a name found in
 * the Content-Disposition response header, and the window then closes itself.
 */
using System;
using System.IO;
using System.Net;
using System.Text.RegularExpressions;
using System.Windows;
using System.Windows.Controls;

namespace QUASAREN.Dialogs
{
    /// <summary>
    /// Interaction logic for DownloadFileWindow.xaml
    /// </summary>
    public partial class DownloadFileWindow : Window
    {
        private readonly WebClient client;

        public DownloadFileWindow(Uri uri)
        {
            InitializeComponent();
            Status.Text = uri.ToString();
            client = new WebClient();
            client.DownloadProgressChanged += DownloadProgressChanged;
            client.DownloadFileCompleted += DownloadFileCompleted;
            // Both handlers are attached before the download starts, so no event is missed; the
            // relative target path resolves against the working directory.
            client.DownloadFileAsync(uri, "tmp.zip");
        }

        private void DownloadProgressChanged(object sender, DownloadProgressChangedEventArgs e)
        {
            Progress.Value = e.ProgressPercentage;
        }

        private void DownloadFileCompleted(object sender, System.ComponentModel.AsyncCompletedEventArgs e)
        {
            var contentDisposition = client.ResponseHeaders != null ? client.ResponseHeaders.GetValues("Content-Disposition") : null;
            if (contentDisposition != null && !string.IsNullOrEmpty(contentDisposition[0]))
            {
                // Greedy match from the first "LPOS" to the last "zip"; e.g. attachment;
                // filename="LPOS_1.zip" yields LPOS_1.zip.
                var regex = new Regex("LPOS.*zip",RegexOptions.IgnoreCase);
                var fileName = regex.Match(contentDisposition[0]).Value;
                // Invalid file-name characters include path separators, so the renamed file stays
                // in the working directory; otherwise tmp.zip keeps its name.
                if (fileName.Length > 0 && fileName.IndexOfAny(Path.GetInvalidFileNameChars()) < 0)
                {
                    // A file of the same name from an earlier download is replaced (File.Move
                    // throws if the name exists).
                    File.Delete(fileName);
                    File.Move("tmp.zip", fileName);
                }
            }
            // The window closes whether or not a rename happened.
            Close();
        }
    }
}
