/*
 * Asks for the login and password of the device at a given IP address, starting from the values in
 * the supplied User. OK tests the entered pair with an FTP directory listing on the device. Only
 * on success are the values copied into that same User and the window closed with DialogResult
 * true; otherwise an error text is shown and the dialog stays open. Two commands let each field
 * flip between the default value and the stored one.
 */
using System;
using System.IO;
using System.Net;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;

namespace QUASAREN.Dialogs
{
    /// <summary>
    /// Логика взаимодействия для DeviceAuthenticationDialog.xaml
    /// </summary>
    public partial class DeviceAuthenticationDialog : Window
    {
        private IPAddress IP;

        public User User { get; private set; }

        public DeviceAuthenticationDialog(IPAddress ip, User user)
        {
            InitializeComponent();
            User = user;
            IP = ip;
            labelHeader.Content = "На устройство: " + IP + " нужна авторизация";

            CommandBinding bindingLoginDefault = new CommandBinding(Commands.LoginDefaultCommand, LoginDefault_Executed);
            this.CommandBindings.Add(bindingLoginDefault);

            CommandBinding bindingPasswordDefault = new CommandBinding(Commands.PasswordDefaultCommand, PasswordDefault_Executed);
            this.CommandBindings.Add(bindingPasswordDefault);

            textBoxLogin.Text = User.Login;
            textBoxPassword.Text = User.Password;
        }

        /// <summary>
        /// Succeeds when the FTP server at the address accepts an NLST of its root with these
        /// credentials. Any exception, whether a refused login or an unreachable host, yields
        /// false, so the two cases are not told apart.
        /// </summary>
        public static bool CheckRights(IPAddress ip, User user)
        {
            try
            {
                string url = string.Format("ftp://{0}/", ip);
                FtpWebRequest request = (FtpWebRequest)FtpWebRequest.Create(url);
                request.Method = "NLST";
                request.UsePassive = true;
                request.KeepAlive = true;
                request.Credentials = new NetworkCredential(user.Login, user.Password);
                // Null sends the request directly rather than through the system proxy.
                request.Proxy = null;

                request.GetResponse();
                request.Abort();
                return true;
            }
            catch (WebException)
            {
                return false;
            }
            catch (Exception)
            {
                return false;
            }
        }

        /// <summary>
        /// Toggles the field: any text other than the default becomes the default, and the default
        /// goes back to the stored login. For example, with a stored login of "operator", pressing
        /// twice gives the default, then "operator".
        /// </summary>
        private void LoginDefault_Executed(object sender, ExecutedRoutedEventArgs e)
        {
            if (textBoxLogin.Text != null && textBoxLogin.Text != User.LoginDefault)
                textBoxLogin.Text = User.LoginDefault;
            else
                textBoxLogin.Text = User.Login;
        }

        private void PasswordDefault_Executed(object sender, ExecutedRoutedEventArgs e)
        {
            if (textBoxPassword.Text != null && textBoxPassword.Text != User.PasswordDefault)
                textBoxPassword.Text = User.PasswordDefault;
            else
                textBoxPassword.Text = User.Password;
        }

        /// <summary>
        /// Selects the whole text as the box gains focus, so typing replaces it.
        /// </summary>
        public void TextBox_PreviewGotKeyboardFocus(object sender, RoutedEventArgs e)
        {
            TextBox tBox = sender as TextBox;
            if (tBox != null)
            {
                tBox.SelectAll();
            }
        }

        private void ButtonOk_Click(object sender, RoutedEventArgs e)
        {
            // The system ID is left null because only login and password are used by the check.
            var enteredUser = new User(textBoxLogin.Text, textBoxPassword.Text, null);
            if (!CheckRights(IP, enteredUser))
            {
                labelError.Content = "Пароль или логин не верны!";
            }
            else
            {
                // The caller's User is changed only here, after a successful check, so a failed
                // attempt leaves it as it was.
                User.Login = textBoxLogin.Text;
                User.Password = textBoxPassword.Text;
                DialogResult = true;
                Close();
            }
        }
    }
}
