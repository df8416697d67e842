/*
 * Turns strings into Base64 text with Triple DES, using a key and IV fixed in this class, turns
 * such text back into strings, and computes SHA-512 hashes of strings. Encrypt and Decrypt undo
 * each other: UTF-8 bytes are encrypted and then Base64-encoded, and Decrypt decodes and decrypts
 * them back.
 */
using BRIRODOR.Utility;
using System;
using System.Security.Cryptography;
using System.Text;

namespace BRIRODOR.Utility
{
    public static class CryptoUtil
    {
        // placeholder key material, replace with the application's own values
        private static byte[] KEY = new byte[] { 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24 };
        /// <summary>
        /// KEY has 24 bytes, a three-key Triple DES key, and IV has 8 bytes, the Triple DES block
        /// size; because both are fixed, the same plain text always gives the same output.
        /// </summary>
        private static byte[] IV = new byte[] { 1, 2, 3, 4, 5, 6, 7, 8 };

        public static String Encrypt(String expression)
        {
            if (String.IsNullOrEmpty(expression))
            {
                return expression;
            }
            TripleDESCryptoServiceProvider alg = new TripleDESCryptoServiceProvider();
            byte[] textBytes = Encoding.UTF8.GetBytes(expression);
            // The provider's defaults apply, CBC mode with PKCS7 padding, so the output rounds the
            // UTF-8 length up to the next multiple of 8, always adding at least one byte: 5 bytes
            // give 8, and 8 bytes give 16.
            textBytes = alg.CreateEncryptor(KEY, IV).TransformFinalBlock(textBytes, 0, textBytes.Length);
            return Convert.ToBase64String(textBytes);
        }

        public static String Decrypt(String expression)
        {
            if (String.IsNullOrEmpty(expression))
            {
                return expression;
            }
            TripleDESCryptoServiceProvider alg = new TripleDESCryptoServiceProvider();

            try
            {
                byte[] textBytes = Convert.FromBase64String(expression); 
                textBytes = alg.CreateDecryptor(KEY, IV).TransformFinalBlock(textBytes, 0, textBytes.Length);
                return Encoding.UTF8.GetString(textBytes);
                
            }
            catch
            {
                // Null or empty input comes back unchanged, while text that is not Base64 or fails
                // to decrypt with this key and IV gives null.
                return null;
            }
        }

        public static byte[] Sha512(String input)
        {
            using (SHA512 sha512 = new SHA512Managed())
            {
                // Returns the raw 64-byte digest of the UTF-8 bytes, not a hex or Base64 string.
                return sha512.ComputeHash(Encoding.UTF8.GetBytes(input));
            }
        }
    }
}
