/*
 * Watches folders listed in an XML settings file beside the executable and reports matching files
 * through one event, one file at a time. Init reads the enabled AutoImport entries and builds one
 * item per entry, each wrapping an OS folder watcher plus a scan of files already present. Both OS
 * notifications and scans call f_FileAdded, which queues each unique pair of settings name and
 * file path and starts a thread-pool run if none is active. The run waits one second, raises
 * FileAdded for each queued item, and requeues any file that still exists afterwards, so a file
 * stays pending until a handler removes it from disk.
 */
using System;
using System.Linq;
using System.Xml;
using System.Collections.Generic;
using System.IO;
using System.Threading;
using System.Windows.Forms;

namespace BRIRODOR.DataImport
{
    /// <summary>
    /// One enabled AutoImport entry: Name comes from the grandparent Settings element, Path from
    /// the Folder attribute and Filter from the Pattern attribute.
    /// </summary>
    public class AutoImportSettings
    {
        public string Name { get; set; }
        public string Path { get; set; }
        public string Filter { get; set; }
    }

    /// <summary>
    /// One pending notification; f_FileAdded treats two items as the same when both SettingsName
    /// and FileName match.
    /// </summary>
    public class ImportItem
    {
        public string SettingsName { get; set; }
        public string FileName { get; set; }
    }

    public class FileSystemWatcher
    {
        private const string SETTINGS_FILE = "IWTempl.xml";
        /// <summary>
        /// Created eagerly, and the private constructor leaves this as the only instance.
        /// </summary>
        private static FileSystemWatcher _self = new FileSystemWatcher();
        
        public static FileSystemWatcher Instance
        {
            get
            {
                return _self;
            }
        }

        private List<FileSystemWatcher_Item> watchers;
        /// <summary>
        /// Shared between watcher event threads and the pool worker; enqueues and dequeues take a
        /// lock on this queue.
        /// </summary>
        private Queue<ImportItem> fileList = new Queue<ImportItem>();

        public delegate void FileAddedType(string settingsName, string fileName);

        public event FileAddedType FileAdded;

        private bool processIsRunning = false;

        private FileSystemWatcher()
        {}

        /// <summary>
        /// If the settings file is missing or cannot be loaded, this returns early and leaves any
        /// current watchers running. Otherwise it disposes the old items before building new ones,
        /// so calling Init again replaces the set.
        /// </summary>
        public void Init()
        {
            var list = getSettings();
            if (list == null)
                return;

            disposeList();

            watchers = new List<FileSystemWatcher_Item>();
            foreach (var sett in list)
            {
                var item = new FileSystemWatcher_Item(sett.Name, sett.Path, sett.Filter);
                item.FileAdded += new FileSystemWatcher_Item.FileAdded_Type(f_FileAdded);
                // The scan reports files that were present before watching began; for an item
                // whose constructor failed, it only disposes the item, which is then left out of
                // the list.
                item.ManualCheck();

                if (!item.IsDisposed)
                    watchers.Add(item);
                else
                    item = null;
            }
        }

        /// <summary>
        /// Rescans every listed folder; files that are already pending are filtered out again in
        /// f_FileAdded.
        /// </summary>
        public void ManualCheck()
        {
            if (watchers != null)
            {
                watchers.ForEach(f => f.ManualCheck());
            }
        }

        public void Stop()
        {
            disposeList();
        }

        /// <summary>
        /// Disposes only the first item with that name, and the item stays in the list.
        /// </summary>
        public void Stop(string settingsName)
        {
            if (watchers.Any(w => w.Name == settingsName))
            {
                watchers.First(w => w.Name == settingsName).Dispose();
            }
        }

        private void f_FileAdded(string settingsName, string file)
        {
            lock (fileList)
            {
                // Created and Changed often both fire for one file, so a file can be reported
                // several times. For example, Created then Changed on a.csv during the one-second
                // wait leave a single queue entry.
                if (fileList.FirstOrDefault(p => p.SettingsName == settingsName && p.FileName == file) == null)
                {
                    fileList.Enqueue(new ImportItem { SettingsName = settingsName, FileName = file });
                }
            }

            // The flag is claimed under the lock, so only one run is active at a time;
            // a run that just ended can also leave queued items until the next event arrives.
            bool start;
            lock (fileList)
            {
                start = !processIsRunning;
                processIsRunning = true;
            }
            if (start)
                ThreadPool.QueueUserWorkItem(startProcess);
        }

        private void startProcess(object state)
        {
            processIsRunning = true;

            // This delay lets events that arrive just after the first one collect in the queue
            // before any of them is handled.
            System.Threading.Thread.Sleep(1000);

            var bad = new Queue<ImportItem>();
            
            while (fileList.Count > 0)
            {
                ImportItem p;
                lock (fileList)
                {
                    p = fileList.Dequeue();
                }

                if (FileAdded != null)
                    FileAdded(p.SettingsName, p.FileName);

                // Files that still exist go to bad rather than straight back to the queue,
                // otherwise this loop would keep handing out the same file and never end.
                if (File.Exists(p.FileName))
                    bad.Enqueue(p);
            }

            if (bad.Count > 0)
            {
                lock (fileList)
                {
                    while (bad.Count > 0)
                    {
                        fileList.Enqueue(bad.Dequeue());
                    }
                }
            }

            // Items that were requeued wait until the next f_FileAdded call starts a new run.
            processIsRunning = false;
        }

        /// <summary>
        /// Any load error, such as a malformed document, becomes null, which getSettings treats as
        /// having no settings.
        /// </summary>
        private XmlDocument loadXmlDoc(string fName)
        {
            XmlDocument xDoc = new XmlDocument();

            try
            {
                xDoc.Load(fName);
            }
            catch
            {
                return null;
            }
            return xDoc;
        }

        private List<AutoImportSettings> getSettings()
        {
            string fName = System.IO.Path.Combine(Application.StartupPath, SETTINGS_FILE);
            if (!System.IO.File.Exists(fName))
                return null;

            XmlDocument xDoc = loadXmlDoc(fName);
            if (xDoc == null)
                return null;

            // The path selects Settings elements whose WType is PDI, then General/AutoImport
            // children whose Enabled is 1. Each match must carry Folder and Pattern attributes,
            // and its Settings element must carry Name.
            XmlNodeList xNodes = xDoc.DocumentElement.SelectNodes("Settings[@WType='PDI']/General/AutoImport[@Enabled='1']");
            if (xNodes == null)
                return null;

            List<AutoImportSettings> res = new List<AutoImportSettings>();
            foreach (XmlNode node in xNodes)
            {
                res.Add(new AutoImportSettings()
                {
                    Name = node.ParentNode.ParentNode.Attributes["Name"].Value,
                    Path = node.Attributes["Folder"].Value,
                    Filter = node.Attributes["Pattern"].Value
                });
            }
            return res;
        }

        /// <summary>
        /// Disposes the items but keeps the list; Init assigns a new list afterwards.
        /// </summary>
        private void disposeList()
        {
            if (watchers == null)
                return;

            foreach (var item in watchers)
            {
                if (item != null)
                item.Dispose();
            }
        }

        public class FileSystemWatcher_Item : IDisposable
        {
            private System.IO.FileSystemWatcher watcher;
            private BRIRODOR.Utility.Wildcard wildcardMatcher;
            private System.Threading.Timer manualCheckTimer;
            private bool isDisposed;

            public string Name { get; set; }
            public string Path { get; set; }
            public string Pattern { get; set; }

            public bool IsDisposed { get { return isDisposed; } }

            public FileSystemWatcher_Item(string name, string path, string pattern)
            {
                this.Name = name;
                this.Path = path;
                this.Pattern = pattern;

                // Used only by ManualCheck; the OS watcher applies Pattern through its own Filter.
                this.wildcardMatcher = new BRIRODOR.Utility.Wildcard(pattern, System.Text.RegularExpressions.RegexOptions.IgnoreCase);
                
                try
                {
                    watcher = new System.IO.FileSystemWatcher()
                    {
                        Path = path,
                        Filter = pattern,
                        EnableRaisingEvents = true
                    };
                    watcher.Created += new System.IO.FileSystemEventHandler(watcher_Changed);
                    watcher.Changed += new System.IO.FileSystemEventHandler(watcher_Changed);
                }
                catch
                {
                    // Setting the watcher's Path throws when the folder does not exist, for
                    // example; marking the item disposed makes Init drop it.
                    isDisposed = true;
                }
            }

            private void watcher_Changed(object sender, System.IO.FileSystemEventArgs e)
            {
                if (FileAdded != null)
                    FileAdded(Name, e.FullPath);
            }

            public void ManualCheck()
            {
                if (isDisposed)
                {
                    this.Dispose();
                }
                else
                {
                    if (FileAdded != null)
                    {
                        // GetFiles lists only the top level of the folder, and each name is
                        // matched against the pattern.
                        foreach (var f in System.IO.Directory.GetFiles(Path))
                        {
                            if (wildcardMatcher.IsMatch(System.IO.Path.GetFileName(f)))
                            {
                                FileAdded(this.Name, f);
                            }
                        }
                    }
                }
            }

            public delegate void FileAdded_Type(string settingsName, string file);

            public event FileAdded_Type FileAdded;

            /// <summary>
            /// Running this a second time has no effect because isDisposed is already true.
            /// </summary>
            public void Dispose()
            {
                if (!isDisposed)
                {
                    if (watcher != null)
                        watcher.Dispose();
                    isDisposed = true;
                }
            }
        }
    }
}
