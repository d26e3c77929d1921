/*
 * Encrypts and decrypts byte buffers with Rijndael in CBC mode, using a key derived from a
 * password. EncryptionAuthentication holds the password, the iteration count and the key size in
 * bits, and builds its salt from the password itself. Encrypt and Decrypt each rebuild the key
 * from these with PasswordDeriveBytes and a hash algorithm name, and both use one fixed IV, so
 * data round-trips only when both sides get equal settings. Decrypt returns null instead of
 * throwing when decryption fails.
 */
using System;
using System.IO;
using System.Security.Cryptography;
using System.Windows;
using System.Text;

namespace QUASAREN
{
    public class EncryptionAuthentication
    {
        public readonly string Password;
        public readonly string Salt;
        public readonly int PasswordIterations;
        public readonly int KeySize;

        public EncryptionAuthentication(string password, int passwordIterations, int keySize)
        {
            this.Password = password;
            this.PasswordIterations = passwordIterations;
            this.KeySize = keySize;

            // The salt is a running XOR of the password's ASCII bytes: each byte after the first
            // is XORed with the already changed byte before it. For "ab", 0x61 stays and 0x62
            // becomes 0x62^0x61 = 0x03; for "aa" the second byte becomes 0 and is then replaced.
            // An empty password gives an empty salt.
            byte[] saltArray = Encoding.ASCII.GetBytes(password);
            for (int i = 1; i < saltArray.Length; ++i)
            {
                saltArray[i] ^= saltArray[i - 1];
                if (saltArray[i] == 0) saltArray[i] = 0xF;        // если появился NULL, заменяем на 0b1111
            }
            // Encrypt and Decrypt later take the ASCII bytes of this Base64 text, not the raw
            // array, as the salt.
            Salt = Convert.ToBase64String(saltArray);
        }
    }
}

namespace QUASAREN
{
    class Encryption
    {
        /// <summary>
        /// 16 ASCII characters give 16 bytes, the length of the 128-bit block RijndaelManaged uses
        /// by default.
        /// </summary>
        private const string InitialVector = "0123456789012345";

        public static byte[] Encrypt(byte[] plainBuff, EncryptionAuthentication generatedUserAcc, string hashAlgorithm)
        {
            /* байтовое представление векторов */
            byte[] initialVector = Encoding.ASCII.GetBytes(InitialVector);

            /* получаем ключ из пароля */
            byte[] passwordSalt = Encoding.ASCII.GetBytes(generatedUserAcc.Salt);
            var objectKeyFromPassword = new PasswordDeriveBytes(generatedUserAcc.Password, passwordSalt, hashAlgorithm, generatedUserAcc.PasswordIterations);
            // KeySize is in bits, so 256 gives a 32-byte key; Rijndael accepts only 16, 24 or 32
            // bytes, so KeySize must be 128, 192 or 256.
            byte[] keyFromPassword = objectKeyFromPassword.GetBytes(generatedUserAcc.KeySize / 8);

            /* шифруем готовый файл */
            var symmetricKey = new RijndaelManaged { Mode = CipherMode.CBC };
            byte[] cipherText;

            using (ICryptoTransform encryptor = symmetricKey.CreateEncryptor(keyFromPassword, initialVector))
            {
                using (var memoryStream = new MemoryStream())
                {
                    using (var cryptoStream = new CryptoStream(memoryStream, encryptor, CryptoStreamMode.Write))
                    {
                        cryptoStream.Write(plainBuff, 0, plainBuff.Length);
                        // Writes the padded last block; without it the final bytes would be
                        // missing from the array taken next. With the default PKCS7 padding, 20
                        // input bytes give 32 output bytes, and 16 also give 32.
                        cryptoStream.FlushFinalBlock();
                        cipherText = memoryStream.ToArray();
                        memoryStream.Close();
                        cryptoStream.Close();
                    }
                }
            }
            symmetricKey.Clear();
            return cipherText;
        }

        public static byte[] Decrypt(byte[] cipherBuff, EncryptionAuthentication generatedUserAcc, string hashAlgorithm)
        {
            /* байтовое представление векторов */
            byte[] initialVector = Encoding.ASCII.GetBytes(InitialVector);

            /* получаем ключ из пароля */
            byte[] passwordSalt = Encoding.ASCII.GetBytes(generatedUserAcc.Salt);
            var objectKeyFromPassword = new PasswordDeriveBytes(generatedUserAcc.Password, passwordSalt, hashAlgorithm, generatedUserAcc.PasswordIterations);
            byte[] keyFromPassword = objectKeyFromPassword.GetBytes(generatedUserAcc.KeySize / 8);

            /* дешифруем готовый файл */
            var symmetricKey = new RijndaelManaged { Mode = CipherMode.CBC };
            // Sized to the cipher text, which is never shorter than the plain text.
            var plainText = new byte[cipherBuff.Length];

            using (ICryptoTransform decryptor = symmetricKey.CreateDecryptor(keyFromPassword, initialVector))
            {
                using (var memoryStream = new MemoryStream(cipherBuff))
                {
                    using (var cryptoStream = new CryptoStream(memoryStream, decryptor, CryptoStreamMode.Read))
                    {
                        try
                        {
                            // The padding makes the plain text shorter than the cipher text: it
                            // keeps only the bytes read, which may take several reads.
                            int count = 0, read;
                            while ((read = cryptoStream.Read(plainText, count, plainText.Length - count)) > 0)
                                count += read;
                            Array.Resize(ref plainText, count);
                            memoryStream.Close();
                            cryptoStream.Close();
                        }
                        catch (Exception)
                        {
                            // A wrong password, salt, iteration count or hash, or a cipher length
                            // that is not a block multiple, typically throws during the read, and
                            // the caller gets null.
                            symmetricKey.Clear();
                            return null;
                        }
                    }
                }
            }
            symmetricKey.Clear();
            return plainText;
        }
    }
}
