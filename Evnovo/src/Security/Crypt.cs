/*
 * Encrypts and decrypts strings with DES, using the ASCII bytes of one key as both key and IV, and
 * carries the ciphertext as Base64. Encrypt writes the text through a CryptoStream into memory and
 * encodes the bytes written, and Decrypt reverses those steps. A string therefore round-trips only
 * with the same key. Empty or null text yields an empty string in both directions.
 */
using System;
using System.IO;
using System.Security.Cryptography;
using System.Text;

namespace Evnovo.Security
{
    public class Crypt
    {
        public static string Encrypt(string originalString, string key)
        {
            // DES takes an 8-byte key, so the key must be 8 ASCII characters. Any other length
            // makes CreateEncryptor throw, and the exception is rethrown. A null key throws here,
            // before the empty-text check.
            byte[] bytes = Encoding.ASCII.GetBytes(key);
            if (string.IsNullOrEmpty(originalString))
            {
                return "";
            }
            try
            {
                DESCryptoServiceProvider descryptoServiceProvider = new DESCryptoServiceProvider();
                string result;
                using (MemoryStream memoryStream = new MemoryStream())
                {
                    CryptoStream cryptoStream = new CryptoStream(memoryStream, descryptoServiceProvider.CreateEncryptor(bytes, bytes), CryptoStreamMode.Write);
                    StreamWriter streamWriter = new StreamWriter(cryptoStream);
                    streamWriter.Write(originalString);
                    streamWriter.Flush();
                    // FlushFinalBlock pads and writes the last block. Without it, the final
                    // partial block would be missing from memoryStream.
                    cryptoStream.FlushFinalBlock();
                    streamWriter.Flush();
                    // GetBuffer returns the whole backing array, which can be longer than the
                    // data, so only Length bytes are encoded.
                    result = Convert.ToBase64String(memoryStream.GetBuffer(), 0, (int)memoryStream.Length);
                }
                return result;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        public static string Decrypt(string cryptedString, string key)
        {
            if (string.IsNullOrEmpty(cryptedString))
            {
                return "";
            }
            byte[] bytes = Encoding.ASCII.GetBytes(key);
            try
            {
                DESCryptoServiceProvider descryptoServiceProvider = new DESCryptoServiceProvider();
                string result;
                using (MemoryStream memoryStream = new MemoryStream(Convert.FromBase64String(cryptedString)))
                {
                    StreamReader streamReader = new StreamReader(new CryptoStream(memoryStream, descryptoServiceProvider.CreateDecryptor(bytes, bytes), CryptoStreamMode.Read));
                    // ReadToEnd decrypts and strips the padding. A wrong key or altered input
                    // surfaces as an exception, which is rethrown.
                    result = streamReader.ReadToEnd();
                }
                return result;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
    }
}
