/*
 * Reads file metadata: an MD5 hash, the size in bytes and the last write time. Each method returns
 * a sentinel (null, -1 or DateTime.MinValue) when the path is empty, the file does not exist or
 * reading throws, and thrown errors also show a message box.
 */
using System;
using System.IO;
using System.Security.Cryptography;
using System.Windows.Forms;

namespace BRIRODOR.Update
{
    public static class UpdateUtility
    {
        /// <summary>
        /// Returns the MD5 of the file contents as uppercase hex without dashes, which is 32
        /// characters for the 16-byte digest.
        /// </summary>
        public static string GetFileHash(string path)
        {
            if (string.IsNullOrEmpty(path) || !File.Exists(path))
                return null;

            try
            {
                using (var stream = File.OpenRead(path))
                {
                    var md5 = new MD5CryptoServiceProvider();
                    var hashBytes = md5.ComputeHash(stream);
                    return BitConverter.ToString(hashBytes).Replace("-", "");
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(String.Format("Unable to create hashcode for file {0}, error: {1}", path, ex.Message), "Error");
                return null;
            }
        }

        /// <summary>
        /// Size is in bytes, so -1 tells a missing or unreadable file apart from an empty file,
        /// which returns 0.
        /// </summary>
        public static long GetFileSize(string path)
        {
            if (string.IsNullOrEmpty(path) || !File.Exists(path))
                return -1;

            try
            {
                return new FileInfo(path).Length;
            }
            catch (Exception ex)
            {
                MessageBox.Show(String.Format("Unable get file size for file {0}, error: {1}", path, ex.Message), "Error");
                return -1;
            }
        }

        /// <summary>
        /// LastWriteTime is local time, and MinValue marks a missing or unreadable file.
        /// </summary>
        public static DateTime GetModifiedDate(string path)
        {
            if (string.IsNullOrEmpty(path) || !File.Exists(path))
                return DateTime.MinValue;

            try
            {
                return new FileInfo(path).LastWriteTime;
            }
            catch (Exception ex)
            {
                MessageBox.Show(String.Format("Unable get last write date for file {0}, error: {1}", path, ex.Message), "Error");
                return DateTime.MinValue;
            }
        }
    }
}
