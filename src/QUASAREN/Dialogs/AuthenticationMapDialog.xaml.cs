/*
 * Asks for a map password and exposes it as an EncryptionAuthentication through GeneratedUserAcc.
 * In Load mode, the dialog checks the password by decrypting the map's companion .shadow file and
 * closes only if that works. In Save mode, any entry is accepted. Every other way out goes through
 * the Closing handler, which warns that an unauthorised map falls back to default device passwords
 * and lets the user stay.
 */
using System;
using System.IO;
using System.ComponentModel;
using System.Windows;
using System.Windows.Controls;

namespace QUASAREN.Dialogs
{
    public partial class AuthenticationMapDialog : Window
    {
        private readonly string FileMapName;
        private readonly SaveLoadMode Mode;
        public EncryptionAuthentication GeneratedUserAcc { get; private set; }

        public AuthenticationMapDialog(string fileMapName, SaveLoadMode mode)
        {
            InitializeComponent();

            // Subscribed here so that every close, including the title-bar button, passes through
            // the confirmation logic.
            Closing += AuthenticationMapDialog_Closing;

            Mode = mode;
            FileMapName = fileMapName;

            switch (Mode)
            {
                case SaveLoadMode.Load:
                    Title = "Авторизация на карту";
                    labelHeader.Content = new TextBlock { Text = "Нужна авторизация на карту:\n" + fileMapName, TextWrapping = TextWrapping.Wrap };
                    textBoxPassword.Text = null;
                    break;
                case SaveLoadMode.Save:
                    Title = "Введите пароль шифрования";
                    labelHeader.Content = new TextBlock { Text = "Данный пароль требуется для шифрования паролей доступа на устройства", TextWrapping = TextWrapping.Wrap };
                    textBoxPassword.Text = null;
                    break;
                default:
                    break;
            }
        }

        /// <summary>
        /// Returns true when the whole file decrypts to a non-null result with GeneratedUserAcc, so
        /// that property must be set first. A missing file gives false, while other I/O or
        /// decryption exceptions propagate.
        /// </summary>
        private bool CheckRights(string fileShadowName)
        {
            try
            {
                using (FileStream fstr = File.Open(fileShadowName, FileMode.Open))
                {
                    var data = new byte[fstr.Length];
                    fstr.Read(data, 0, (int)fstr.Length);
                    fstr.Close();
                    var decryptData = Encryption.Decrypt(data, GeneratedUserAcc, GlobalConst.NameAlgEncryption);
                    if (decryptData == null )
                        return false;
                }
            }
            catch (FileNotFoundException)
            {
                return false;
            }
            return true;
        }

        /// <summary>
        /// Selects all text when the box gains keyboard focus, so typing replaces the password
        /// already typed instead of appending to it.
        /// </summary>
        public void TextBox_PreviewGotKeyboardFocus(object sender, RoutedEventArgs e)
        {
            var textBox = sender as TextBox;
            if (textBox == null) return;
            textBox.SelectAll();
        }

        private void ButtonOk_Click(object sender, RoutedEventArgs e)
        {
            // Built before the mode check so that both the Load check and a Save caller see the
            // same credentials. After a failed check it stays set while the dialog remains open.
            GeneratedUserAcc = new EncryptionAuthentication(textBoxPassword.Text, 3, 256);

            if (Mode == SaveLoadMode.Load)
            {
                // The shadow path drops everything from the first dot, e.g. maps/a.b.map becomes
                // maps/a.shadow.
                if (!CheckRights(FileMapName.Remove(FileMapName.IndexOf('.')) + ".shadow"))
                    labelError.Content = "Пароль не подходит для этой карты!";
                else
                {
                    DialogResult = true;
                    Close();
                }
            }
            else
            {
                DialogResult = true;
                Close();
            }
        }

        void AuthenticationMapDialog_Closing(object sender, CancelEventArgs cancelEventArgs)
        {
            // A successful OK has already set DialogResult to true, so no confirmation is asked.
            if (DialogResult == true) return;
            if (MessageBox.Show("При использовании неавторизованной карты пароли на всех устройствах считаются паролями по умолчанию! Желаете продолжить?", "Внимание!",
                MessageBoxButton.YesNo) == MessageBoxResult.Yes)
            {
                DialogResult = false;
            }
            else
            {
                // Cancelling keeps the window open so the user can try another password.
                cancelEventArgs.Cancel = true;
            }
        }
        
    }
}
