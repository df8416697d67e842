/*
 * Lays out a temporary program folder holding a copy of update.exe and an AppUpdate folder with a
 * newer dll. A Backup holds the current dll. Then update.exe is run through AppFolder.RunMono with
 * the program's switches, and the files it leaves are checked.
 */
using System.IO;
using Xunit;

namespace BRIRODOR.Tests
{
    /// <summary>update.exe run as the program runs it, in a program folder laid out by the test.</summary>
    public class UpdateToolTests
    {
        /// <summary>
        /// Three copies of one dll: v1 in the folder and in Backup, and v2 in AppUpdate waiting to
        /// be installed.
        /// </summary>
        static string layOut(out string update, out string backup)
        {
            string dir = AppFolder.NewTempDir();
            File.Copy(Path.Combine(AppFolder.Dir, "update.exe"), Path.Combine(dir, "update.exe"));
            update = Path.Combine(dir, "AppUpdate");
            backup = Path.Combine(update, "Backup");
            Directory.CreateDirectory(backup);
            File.WriteAllText(Path.Combine(dir, "BRIRODOR.Connect.dll"), "v1");
            File.WriteAllText(Path.Combine(backup, "BRIRODOR.Connect.dll"), "v1");
            File.WriteAllText(Path.Combine(update, "BRIRODOR.Connect.dll"), "v2");
            return dir;
        }

        [Fact]
        public void Update_RestoresTheBackupWhenTheCopyFails()
        {
            string dir = layOut(out string update, out string backup);
            // A file where the update brings a folder makes the copy fail.
            Directory.CreateDirectory(Path.Combine(update, "Reports"));
            File.WriteAllText(Path.Combine(update, "Reports", "Report0.xml"), "<Report/>");
            // A file named Reports in the program folder blocks the Reports folder that the update
            // brings.
            File.WriteAllText(Path.Combine(dir, "Reports"), "in the way");
            // Simulates an interrupted copy, so the check below shows the backup was put back
            // rather than the file left as it was.
            File.WriteAllText(Path.Combine(dir, "BRIRODOR.Connect.dll"), "half copied");

            // The failure shows an error dialog titled Error, which RunMono dismisses; /nostart
            // keeps BRIRODOR.exe from being started afterwards.
            AppFolder.RunMono(Path.Combine(dir, "update.exe"), "/u /p=BRIRODOR.exe /nostart", dismissTitle: "Error");

            Assert.Equal("v1", File.ReadAllText(Path.Combine(dir, "BRIRODOR.Connect.dll")));
            // The restore moves the backup out, leaving Backup empty.
            Assert.Empty(Directory.GetFileSystemEntries(backup));
        }

        [Fact]
        public void Restore_CopiesTheBackupBackAndEmptiesIt()
        {
            string dir = layOut(out string update, out string backup);
            File.WriteAllText(Path.Combine(dir, "BRIRODOR.Connect.dll"), "v2");

            // /r restores the backup without applying AppUpdate.
            AppFolder.RunMono(Path.Combine(dir, "update.exe"), "/r");

            Assert.Equal("v1", File.ReadAllText(Path.Combine(dir, "BRIRODOR.Connect.dll")));
            Assert.Empty(Directory.GetFileSystemEntries(backup));
            // The pending update stays in AppUpdate after the restore.
            Assert.Equal("v2", File.ReadAllText(Path.Combine(update, "BRIRODOR.Connect.dll")));
        }
    }
}
