using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using BRIRODOR.Utility;
using BRIRODOR.WSC;

namespace BRIRODOR.Update
{
    /// <summary>
    /// Program update from the channel set in config.xml (Update/@Type: Live, Test or Beta). update.xml
    /// lists each file of the program with its Version (and may name a ForcedUpdateReason in its root's
    /// Forced attribute); mdlMain.NeedToUpdate compares it with the installed versions (config.xml
    /// Update/Files). The newer files are downloaded into AppUpdate, the files they replace copied to
    /// AppUpdate\Backup, and DoUpdate hands over to update.exe.
    /// </summary>
    public class Updater
    {
        private static readonly string UPDATE_DIR = Path.Combine(Application.StartupPath, "AppUpdate");
        private static readonly string BACKUP_DIR = Path.Combine(UPDATE_DIR, "Backup");
        private static readonly string UPDATE_XML = Path.Combine(Application.StartupPath, "update.xml");

        public delegate void ErrorOccuredHandler(Updater sender, Exception ex);
        public delegate void UpdateDoneHandler(bool newApplicationAvailable);
        public delegate void ForcedUpdateHandler(ForcedUpdateReason reason);
        public event ErrorOccuredHandler ErrorOccured;
        public event UpdateDoneHandler UpdateDone;
        public event ForcedUpdateHandler ForcedUpdate;

        public static UpdateType GetUpdateType()
        {
            UpdateType type;
            return Enum.TryParse(ConfigMaintenance.This.GetXmlAttr("Update", "Type"), true, out type) ? type : UpdateType.Live;
        }

        public void Start_Async()
        {
            ThreadPool.QueueUserWorkItem(state => start());
        }

        private void start()
        {
            PHPWebService wsc = new PHPWebService();
            Exception error = null;
            wsc.ErrorOccured += (sender, ex) => error = ex;
            try
            {
                // An empty update.xml (false with no error) means there is nothing to update.
                if (!wsc.DownloadUpdateFile(GetUpdateType(), "update.xml", UPDATE_XML))
                {
                    if (error != null)
                        throw error;
                    UpdateDone?.Invoke(false);
                    return;
                }
                string[] files = mdlMain.NeedToUpdate() ?? new string[0];
                // A fresh folder each time, so an earlier backup is never restored over newer files.
                if (Directory.Exists(UPDATE_DIR))
                    Directory.Delete(UPDATE_DIR, true);
                Directory.CreateDirectory(UPDATE_DIR);
                foreach (string file in files)
                    if (!wsc.DownloadUpdateFile(GetUpdateType(), file, Path.Combine(UPDATE_DIR, file)))
                        throw error ?? new Exception("Unable to download " + file + "!");
                // The backup comes last: without it neither DoUpdate nor update.exe installs anything.
                if (files.Length > 0)
                    Directory.CreateDirectory(BACKUP_DIR);
                foreach (string file in files.Where(f => File.Exists(Path.Combine(Application.StartupPath, f))))
                    File.Copy(Path.Combine(Application.StartupPath, file), Path.Combine(BACKUP_DIR, file), true);
                UpdateDone?.Invoke(files.Length > 0);
                ForcedUpdateReason reason;
                if (files.Length > 0 && Enum.TryParse(mdlXml.GetXmlAttr(".", "Forced", UPDATE_XML, ""), true, out reason))
                    ForcedUpdate?.Invoke(reason);
            }
            catch (Exception ex)
            {
                ErrorOccured?.Invoke(this, ex);
            }
        }

        /// <summary>
        /// Records the versions of the downloaded files as installed, starts update.exe, which copies
        /// AppUpdate over the program once it has exited, and exits; restart starts the program again.
        /// Nothing happens until a download has completed.
        /// </summary>
        public static void DoUpdate(bool restart)
        {
            if (!Directory.Exists(BACKUP_DIR))
                return;
            foreach (string file in (mdlMain.NeedToUpdate() ?? new string[0]).Where(f => File.Exists(Path.Combine(UPDATE_DIR, f))))
                mdlXml.SetXmlAttr("Update/Files/" + file, "Version", mdlXml.GetXmlAttr(file, "Version", UPDATE_XML, ""), "");
            Process.Start(Path.Combine(Application.StartupPath, "update.exe"), "/u /p=BRIRODOR.exe" + (restart ? "" : " /nostart"));
            Application.Exit();
        }
    }
}
