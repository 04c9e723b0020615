using System;
using System.Linq;
using System.Text;
using System.Security.Cryptography;
using System.IO;

namespace Obterex.Ts
{
    class CryptString
    {
        private static byte[] CryptKey = Encoding.ASCII.GetBytes("CRYPT_KEY_PLACEHOLDER");

        /// <summary>
        /// Cifra la stringa restituendo la stringa cifrata in base 64
        /// </summary>
        /// <param name="originalString"></param>
        /// <returns></returns>
        public static string Encrypt(string originalString)
        {
            if (String.IsNullOrEmpty(originalString))
                return "";

            try
            {
                DESCryptoServiceProvider cryptProvider = new DESCryptoServiceProvider();
                using (MemoryStream memoryStream = new MemoryStream())
                {
                    CryptoStream cryptoStream = new CryptoStream(memoryStream, cryptProvider.CreateEncryptor(CryptKey, CryptKey), CryptoStreamMode.Write);
                    StreamWriter streamWriter = new StreamWriter(cryptoStream);
                    streamWriter.Write(originalString);
                    streamWriter.Flush();
                    cryptoStream.FlushFinalBlock();
                    streamWriter.Flush();

                    return Convert.ToBase64String(memoryStream.GetBuffer(), 0, (int)memoryStream.Length);
                }
            }
            catch
            {
            }

            return "";
        }

        /// <summary>
        /// Decifra la stringa fornita in base 64 restituendo la stringa decifrata
        /// </summary>
        /// <param name="cryptedString"></param>
        /// <returns></returns>
        public static string Decrypt(string cryptedString)
        {
            if (String.IsNullOrEmpty(cryptedString))
                return "";

            try
            {
                byte[] bytes = Convert.FromBase64String(cryptedString);

                DESCryptoServiceProvider cryptProvider = new DESCryptoServiceProvider();
                using (MemoryStream memoryStream = new MemoryStream(bytes))
                {
                    CryptoStream cryptoStream = new CryptoStream(memoryStream, cryptProvider.CreateDecryptor(CryptKey, CryptKey), CryptoStreamMode.Read);
                    StreamReader streamReader = new StreamReader(cryptoStream);
                    return streamReader.ReadToEnd();
                }
            }
            catch
            {
            }

            return "";
        }

        /// <summary>
        /// Cripta una stringa in un Md5
        /// </summary>
        /// <param name="input"></param>
        /// <returns></returns>
        public string MD5Hash(string input)
        {
            MD5 md5Hasher = MD5.Create();

            // Convert the input string to a byte array and compute the hash.
            byte[] data = Encoding.ASCII.GetBytes(input);
            byte[] hash = md5Hasher.ComputeHash(data);

            StringBuilder sb = new StringBuilder();

            // Loop through each byte of the hashed data 
            // and format each one as a hexadecimal string.
            for (int i = 0; i < hash.Length; i++)
            {
                sb.Append(hash[i].ToString("X2"));
            }

            // Return the hexadecimal string.
            return sb.ToString();

        }
    }
}
