using System;
using System.IO;
using System.IO.Compression;

namespace BRIRODOR.Utility
{
    /// <summary>
    /// Zip archives of the data files sent to the carrier, and the gzip files the update server sends.
    /// Failures are logged and give false.
    /// </summary>
    public static class ZipUtil
    {
        /// <summary>
        /// Writes dst as a zip archive holding src under its file name.
        /// </summary>
        public static bool ZipFile(string src, string dst)
        {
            try
            {
                using (ZipArchive zip = new ZipArchive(File.Create(dst), ZipArchiveMode.Create))
                using (Stream entry = zip.CreateEntry(Path.GetFileName(src)).Open())
                using (FileStream fs = File.OpenRead(src))
                    fs.CopyTo(entry);
                return true;
            }
            catch (Exception ex)
            {
                Log.This.LogError("ZipFile", ex.ToString());
                return false;
            }
        }

        /// <summary>
        /// Unpacks the gzip file src into dst; deleteSrc removes src once it is unpacked.
        /// </summary>
        public static bool Decompress(string src, string dst, bool deleteSrc)
        {
            try
            {
                using (GZipStream gz = new GZipStream(File.OpenRead(src), CompressionMode.Decompress))
                using (FileStream fs = File.Create(dst))
                    gz.CopyTo(fs);
            }
            catch (Exception ex)
            {
                Log.This.LogError("Decompress", ex.ToString());
                return false;
            }
            if (deleteSrc)
                Common.TryKill(src);
            return true;
        }
    }
}
