// Stand-in for Chilkat.Zip, the commercial zip library that mdlMain.UnZipFile uses and that no
// package registry serves. Only the members the program calls. Its licence check stays in force:
// UnlockComponent never unlocks, so UnZipFile returns Nothing as it does without a licence.
using System;
using System.IO;
using System.IO.Compression;
using System.Linq;

namespace Chilkat
{
    public class ZipEntry
    {
        public string FileName { get; set; }
    }

    public class Zip : IDisposable
    {
        private ZipArchive archive;
        private string password;

        public string LastErrorText { get; private set; } = "";

        public int FileCount => archive?.Entries.Count ?? 0;

        public bool UnlockComponent(string unlockCode)
        {
            LastErrorText = "Not unlocked.";
            return false;
        }

        public void SetPassword(string pwd) => password = pwd;

        public bool OpenZip(string path)
        {
            try { archive = ZipFile.OpenRead(path); return true; }
            catch (Exception ex) { LastErrorText = ex.Message; return false; }
        }

        public ZipEntry GetEntryByIndex(int index) => new ZipEntry { FileName = archive.Entries[index].FullName };

        /// <summary>Extracts every file entry under dir; returns how many were written.</summary>
        public int Unzip(string dir)
        {
            int n = 0;
            foreach (var e in archive.Entries.Where(e => e.Name.Length > 0))
            {
                string dst = Path.Combine(dir, e.FullName);
                Directory.CreateDirectory(Path.GetDirectoryName(dst));
                e.ExtractToFile(dst, true);
                n++;
            }
            return n;
        }

        public void CloseZip()
        {
            archive?.Dispose();
            archive = null;
        }

        public void Dispose() => CloseZip();
    }
}
