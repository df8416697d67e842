/*
 * Applies an update staged in the AppUpdate folder under the start-up directory, or rolls back
 * from its Backup subfolder, and does nothing unless both folders exist. With /u and /p=<exe>,
 * Main waits for that program and the start-up folder's DLLs to be released, then copies the
 * staged files over the installation. If that copy fails, it restores the backup and empties the
 * backup folder once the restore succeeds. It then restarts the program unless /nostart is given.
 * With /r it only restores the backup. The copy and clean helpers show errors in a message box and
 * return false instead of throwing.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Threading;
using System.Windows.Forms;

namespace UpdateTool
{
    static class Program
    {
        static string UPDATE_DIR = Path.Combine(Application.StartupPath, "AppUpdate");
        static string BACKUP_DIR = Path.Combine(UPDATE_DIR, "Backup");
        /// <summary>
        /// With the 500 ms poll in waitforInitialExe, this allows about 30 checks.
        /// </summary>
        private const int EXEWAIT_TIMEOUT = 15;// in seconds

        [STAThread]
        static void Main(string[] args)
        {
            if (args == null || !args.Any() || !Directory.Exists(UPDATE_DIR) || !Directory.Exists(BACKUP_DIR))
                return;

            if (args.Contains("/u"))
            {
                string param = args.FirstOrDefault(i => i.StartsWith("/p="));
                if (param == null)
                    return;

                // Drops the "/p=" prefix, so "/p=App.exe" gives "App.exe".
                string exeFile = param.Substring(3);
                string[] dllFiles = Directory.GetFiles(Application.StartupPath, "*.dll");
                // Split('.')[0] turns "App.exe" into "App", the extension-less name that
                // GetProcessesByName matches.
                if (waitforInitialExe(exeFile.Split('.')[0], Path.Combine(Application.StartupPath, exeFile), dllFiles))
                {
                    bool copyOK = copyDirectory(UPDATE_DIR, Application.StartupPath);
                    if (!copyOK)
                        if (copyDirectory(BACKUP_DIR, Application.StartupPath))
                            cleanDirectory(BACKUP_DIR);

                    // The restart follows whether the update copy succeeded or the backup was
                    // restored instead.
                    if (!args.Contains("/nostart"))
                        Process.Start(Path.Combine(Application.StartupPath, exeFile));
                }
            }
            else if (args.Contains("/r"))
            {
                if (copyDirectory(BACKUP_DIR, Application.StartupPath))
                    cleanDirectory(BACKUP_DIR);
            }
        }

        static bool waitforInitialExe(string exeFile, string exePath, string[] usedDlls)
        {
            bool running;
            DateTime exeWaitStart = DateTime.Now;
            // Polls every 500 ms while the process runs natively or under Mono, or while any DLL
            // cannot be opened exclusively, until the timeout passes. The DLL check runs only when
            // no process is found. Because running records only the process check, DLLs that stay
            // locked lengthen the wait but never make the result false.
            while (((running = Process.GetProcessesByName(exeFile).Length > 0 || monoRuns(exePath))
                || usedDlls.Any(usedDll => isFileLocked(usedDll)))
                && exeWaitStart.AddSeconds(EXEWAIT_TIMEOUT) > DateTime.Now)
                Thread.Sleep(500);
            return !running;
        }

        // Under Mono the program runs as a mono process, whose /proc/<pid>/maps names the exe it runs.
        static bool monoRuns(string exePath)
        {
            return Directory.Exists("/proc") && Process.GetProcesses().Any(p =>
            {
                // Each maps line ends with the mapped file's path, so the leading space and
                // trailing newline match the full path exactly. Processes whose maps cannot be
                // read count as not running it.
                try { return File.ReadAllText("/proc/" + p.Id + "/maps").Contains(" " + exePath + "\n"); }
                catch (Exception) { return false; }
            });
        }

        static bool isFileLocked(string file)
        {
            try
            {
                // FileShare.None fails with an IOException while another process has the file
                // open. Exceptions of other types are not caught here.
                using (new FileStream(file, FileMode.Open, FileAccess.ReadWrite, FileShare.None))
                    return false;
            }
            catch (IOException)
            {
                return true;
            }
        }

        /// <summary>
        /// Subdirectories are copied recursively. The Backup folder is skipped, so applying
        /// AppUpdate does not carry the backup along. All stops at the first subdirectory that
        /// fails. Substring strips the source prefix and separator, so ".../AppUpdate/lang" maps to
        /// dstDir/lang.
        /// </summary>
        static bool copyDirectory(string srcDir, string dstDir)
        {
            try
            {
                // Copy subdirectories and their contents to new location.
                if (!Directory.GetDirectories(srcDir)
                        .Where(i => i.ToLower() != BACKUP_DIR.ToLower())
                        .All(i => copyDirectory(i, Path.Combine(dstDir, i.Substring(srcDir.Length + 1)))))
                    return false;

                if (!Directory.Exists(dstDir))
                    Directory.CreateDirectory(dstDir);

                // Copy fiels in top directory
                Directory.GetFiles(srcDir)
                    .Select(f => new { f, fName = Path.GetFileName(f).ToLower() })
                    .Where(f => f.fName != "update.xml" && f.fName != "update.exe")
                    .Select(f => f.f)
                    .ToList()
                    .ForEach(i => File.Copy(i, Path.Combine(dstDir, Path.GetFileName(i)), true));
                return true;
            }
            catch (Exception ex)
            {
                MessageBox.Show(string.Format("Unable to copy directory {0} to {1}!\r\n{2}", srcDir, dstDir, ex), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return false;
            }
        }

        /// <summary>
        /// Empties the directory but keeps the directory itself. Any Backup subfolder is kept.
        /// </summary>
        static bool cleanDirectory(string directory)
        {
            try
            {
                // Remove all subdirectories
                Directory.GetDirectories(directory).Where(i => i.ToLower() != BACKUP_DIR.ToLower()).ToList().ForEach(i => Directory.Delete(i, true));
                // Remoe all file

                Directory.GetFiles(directory).ToList().ForEach(i =>
                {
                    // Resetting the attributes clears a read-only flag, which would otherwise make
                    // File.Delete fail.
                    File.SetAttributes(i, FileAttributes.Normal);
                    File.Delete(i);
                });
                return true;
            }
            catch (Exception ex)
            {
                MessageBox.Show(string.Format("Unable to delete directory {0}!\r\n{1}", directory, ex), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return false;
            }
        }

    }
}
