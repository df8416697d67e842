/*
 * Tests the import wizard, the automatic import of a watched folder and the CSV export. Each body
 * runs in the program's process with its own TestDb, and most bodies call range so that client
 * 360000001 has a hundred parcel numbers for imported records. Import settings are either built in
 * code by csvSettings or entered through the wizard's controls, and they are saved in IWTempl.xml
 * under a unique "test" name that a finally block deletes. dismiss presses Return on message boxes
 * from a background thread so they cannot stall the body. finish, map and toFinish walk the
 * wizard's steps, and watching connects the folder watcher to AutoImport and polls until the
 * body's condition holds. Results are read from parcels sorted by parcel number.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace BRIRODOR.Tests
{
    /// <summary>
    /// The import wizard, the automatic import of a watched folder and the CSV export, each body in a
    /// process started from the program folder on a database of its own with a parcel-number range.
    /// </summary>
    public class ImportTests
    {
        /// <summary>
        /// Every body uses this one settings file in the program folder, and the GUID in each name
        /// keeps their entries apart.
        /// </summary>
        static readonly string settingsFile = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "IWTempl.xml");
        /// <summary>
        /// A header plus three records. The second record has Count 2 and the country written as
        /// "Hungary", the third has an empty Count, and weights use a decimal comma.
        /// </summary>
        const string Csv = "Name;Street;Zip;City;Country;Weight;Ref;Count\nAnna Kiss;Fo utca 1;1011;Budapest;HU;2,5;R1;1\n" +
                           "Bela Nagy;Ut 2;4025;Debrecen;Hungary;1;R2;2\nCecil Toth;Ter 3;6720;Szeged;HU;3;R3;\n";

        /// <summary>
        /// One hundred numbers, from 1000000000 to 1000000099, with no partner number and no export
        /// flag.
        /// </summary>
        static void range() =>
            Assert.Equal(1, mdlMain.ExecOnDB("INSERT INTO pnrange (clientnr, fromnr, tonr, nextnr) VALUES ('360000001', 1000000000, 1000000099, 1000000000)", false));

        static DataTable parcels() => mdlMain.GetDBData("SELECT * FROM parcels ORDER BY parcelnr", false);

        /// <summary>A delimited file's settings: a fixed sender, the consignee and the parcel from the columns.</summary>
        static PclImportData csvSettings(string file, string moveTo)
        {
            var s = new PclImportData();
            s.General.Type = "TXT"; s.General.Fpath = file; s.General.SplitChar = ";"; s.General.CodePage = Encoding.UTF8; s.General.ClientNr = "360000001";
            // FieldData("", text) is a fixed value used for every record, while FieldData(column,
            // "") takes the value from the named column. FieldOf returns a member whose SetValue
            // writes into the given section.
            foreach (var f in new[] { ("Name", "Shop"), ("Address", "Fo ter 1"), ("Zip", "1052"), ("City", "Budapest"), ("Country", "HU") })
                PclImportData.FieldOf(s.Sender, f.Item1).SetValue(s.Sender, new PclImportData.FieldData("", f.Item2));
            foreach (var f in new[] { ("Name", "Name"), ("Address", "Street"), ("Zip", "Zip"), ("City", "City"), ("Country", "Country") })
                PclImportData.FieldOf(s.Consignee, f.Item1).SetValue(s.Consignee, new PclImportData.FieldData(f.Item2, ""));
            s.Parcel.Weight.Link = "Weight"; s.Parcel.ClientRef.Link = "Ref"; s.Parcel.Count.Link = "Count";
            // After a successful import the source file is moved into moveTo.
            s.AfterImport.Move = true; s.AfterImport.SaveFolder = moveTo;
            return s;
        }

        /// <summary>Presses Return on each message box of the given titles until the body ends.</summary>
        static Thread dismiss(string titles)
        {
            // Every 300 ms, xdotool finds windows whose whole name matches one of the titles and
            // sends Return to each. The loop never ends, and IsBackground stops it when the body's
            // process exits.
            var t = new Thread(() =>
            {
                while (true)
                {
                    foreach (string w in AppFolder.xdotool("search --name \"^(" + titles + ")$\"").Split('\n').Where(w => w.Trim() != ""))
                        AppFolder.xdotool("key --window " + w.Trim() + " Return");
                    Thread.Sleep(300);
                }
            }) { IsBackground = true };
            t.Start();
            return t;
        }

        /// <summary>Next until the wizard closes (the last Next imports).</summary>
        static void finish(frmDataImport f)
        {
            // At most ten clicks, with DoEvents in between so each step can update. The wizard
            // must be hidden at the end.
            for (int i = 0; i < 10 && f.Visible; i++) { f.btnNext.PerformClick(); Application.DoEvents(); }
            Assert.False(f.Visible);
        }

        /// <summary>A fixed sender and the given consignee fields (columns or fixed text) in the mapping steps.</summary>
        static void map(frmDataImport f, params string[] consignee)
        {
            // Sender combos come first, then consignee combos. The five fixed sender texts are
            // followed by the consignee values, so exactly five must be passed.
            var combos = new[] { f.cmbSName, f.cmbSAddress, f.cmbSZip, f.cmbSCity, f.cmbSCountry, f.cmbCName, f.cmbCAddress, f.cmbCZip, f.cmbCCity, f.cmbCCountry };
            string[] texts = new[] { "Shop", "Fo ter 1", "1052", "Budapest", "HU" }.Concat(consignee).ToArray();
            for (int i = 0; i < combos.Length; i++) combos[i].Text = texts[i];
        }

        /// <summary>Next up to the Finish step, whose group "after the import" is then shown.</summary>
        static void toFinish(frmDataImport f)
        {
            // Stops as soon as the group shown on the last step is visible, so the final Next that
            // imports is never clicked here.
            for (int i = 0; i < 10 && !f.grpAfterImport.Visible; i++) f.btnNext.PerformClick();
        }

        /// <summary>Runs action, giving name to the question for the name of the saved settings.</summary>
        static void naming(string name, Action action) =>
            Ui.Answering("frmInput", i => { ((frmInput)i).txtValue.Text = name; ((frmInput)i).btnOK.PerformClick(); }, action);

        /// <summary>
        /// Runs setup, which saves the settings name of a watched folder; then drops the CSV into dir as in.csv
        /// (written under another name first) and waits until finished. The settings are deleted and the watcher stops.
        /// </summary>
        static void watching(string name, string dir, Action setup, Func<bool> finished)
        {
            var watcher = DataImport.FileSystemWatcher.Instance;
            try
            {
                // Each file the watcher reports starts an AutoImport.
                watcher.FileAdded += (n, f) => new AutoImport().Start(f, n);
                setup();
                // The file is written under a .tmp name and then moved, so it appears as a
                // complete *.csv file in a single step.
                File.WriteAllText(Path.Combine(dir, "in.tmp"), Csv);
                File.Move(Path.Combine(dir, "in.tmp"), Path.Combine(dir, "in.csv"));
                // Waits up to 60 × 500 ms = 30 s. Every fourth round, about every two seconds, the
                // folder is checked by hand as well as by watcher events.
                for (int i = 0; i < 60 && !finished(); i++)
                {
                    Thread.Sleep(500);
                    if (i % 4 == 3) watcher.ManualCheck();
                }
            }
            finally
            {
                // The settings are deleted and the watcher stopped even when setup or waiting
                // fails.
                PclImportData.Delete(settingsFile, name);
                watcher.Stop();
            }
        }

        [Fact] public void DelimitedFile_ImportedThroughTheWizardWithASavedTemplate() => AppFolder.InProgram<ImportTests>(nameof(DelimitedBody));
        public static void DelimitedBody()
        {
            using (new TestDb())
            {
                range();
                string dir = AppFolder.NewTempDir(), file = Path.Combine(dir, "orders.csv"), name = "test " + Guid.NewGuid();
                // An unmapped column whose one field is a lone quote.
                File.WriteAllText(file, Csv.Replace("Count\n", "Count;Note\n").Replace(";R3;\n", ";R3;;\"\n"));
                csvSettings(file, Path.Combine(dir, "done")).Save(settingsFile, name, "PDI");
                try
                {
                    dismiss("Information");
                    using (var f = new frmDataImport())
                    {
                        f.Show();
                        // Choosing the saved name loads its settings, so Next can run straight
                        // through to the import.
                        f.lstSettings.SelectedItem = name;
                        finish(f);
                    }
                }
                finally { PclImportData.Delete(settingsFile, name); }

                // Three records, the second of two parcels: four rows, three shipments.
                DataRow[] r = parcels().Rows.Cast<DataRow>().ToArray();
                // The second record's Count of 2 gives it two rows, so three records become four
                // rows.
                Assert.Equal(new[] { "Anna Kiss", "Bela Nagy", "Bela Nagy", "Cecil Toth" }, r.Select(x => x["to_name"]));
                // Both "HU" and "Hungary" become "HU-Hungary", and "2,5" is stored as 2.5.
                Assert.Equal(new object[] { "Shop", "HU-Hungary", "HU-Hungary", 2.5m, "R1", 1, 1 },
                             new[] { r[0]["from_name"], r[0]["from_country"], r[1]["to_country"], r[0]["weight"], r[0]["clientref"], r[0]["pcount"], r[0]["nr"] });
                // Both rows of the two-parcel shipment point firstpnr at the first row's number.
                // The second row is number 2 of 2.
                Assert.Equal(new object[] { r[1]["parcelnr"], r[1]["parcelnr"], 2, 2 }, new[] { r[1]["firstpnr"], r[2]["firstpnr"], r[2]["nr"], r[2]["pcount"] });
                // The Move option took the file out of its folder and into done.
                Assert.False(File.Exists(file));
                Assert.True(File.Exists(Path.Combine(dir, "done", "orders.csv")));
            }
        }

        [Fact] public void FixedWidthFile_CutAtTheClickedBoundaries() => AppFolder.InProgram<ImportTests>(nameof(FixedWidthBody));
        public static void FixedWidthBody()
        {
            using (new TestDb())
            {
                range();
                string file = Path.Combine(AppFolder.NewTempDir(), "fixed.txt");
                // Columns are cut at positions 10 and 15, giving "Anna Kiss", "1011" and
                // "Budapest". The header line is skipped, and the footer option drops the last
                // line.
                File.WriteAllLines(file, new[] { "NAME      ZIP  CITY", "Anna Kiss 1011 Budapest", "Bela Nagy 4025 Debrecen", "-- 2 records --" });
                dismiss("Information");
                using (var f = new frmDataImport())
                {
                    f.Show();
                    f.btnNext.PerformClick();
                    f.cmbType.SelectedIndex = 2;
                    // The sample is loaded through the private setSampleFile, and each click on
                    // the sample text sets a boundary at the caret position.
                    typeof(frmDataImport).GetMethod("setSampleFile", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(f, new object[] { file });
                    f.chbHasHeader_Fix.Checked = true;
                    f.chbHasFooter_Fix.Checked = true;
                    foreach (int col in new[] { 10, 15 })
                    {
                        f.txtSample_Fix.SelectionStart = col;
                        typeof(Control).GetMethod("OnClick", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(f.txtSample_Fix, new object[] { EventArgs.Empty });
                    }
                    f.btnNext.PerformClick();
                    // The consignee fields are the header names of the cut columns. The address
                    // and the country are fixed texts that every record receives.
                    map(f, "NAME", "Main street 1", "ZIP", "CITY", "HU");
                    finish(f);
                }
                DataRow[] r = parcels().Rows.Cast<DataRow>().ToArray();
                Assert.Equal(new[] { "Anna Kiss|1011|Budapest|Main street 1", "Bela Nagy|4025|Debrecen|Main street 1" },
                             r.Select(x => string.Join("|", x["to_name"], x["to_zip"], x["to_city"], x["to_address"])));
            }
        }

        [Fact] public void MissingZip_IsCaughtByDataChecking() => AppFolder.InProgram<ImportTests>(nameof(MissingZipBody));
        public static void MissingZipBody()
        {
            using (new TestDb())
            {
                range();
                // LoadData reads the table's columns by the names the settings link to.
                // CheckPDatas returns the records that pass and adds a message per failing record,
                // numbered from 1.
                var ld = new LoadData("", csvSettings("", ""));
                var dt = new DataTable();
                foreach (string c in "Name;Street;Zip;City;Country".Split(';')) dt.Columns.Add(c);
                dt.Rows.Add("Anna Kiss", "Fo utca 1", "1011", "Budapest", "HU");
                dt.Rows.Add("Bela Nagy", "Ut 2", "", "Debrecen", "HU");
                dt.Rows.Add("Cecil Toth", "Ter 3", "67", "Szeged", "Atlantis");
                var errors = new List<string>();
                var ok = DataChecking.CheckPDatas(ld.GetPDatas(dt), null, errors);

                // On failure the collected messages are shown.
                Assert.True(ok.Length == 1, string.Join("\n", errors));
                Assert.Equal("Anna Kiss", ok.Single().to_addr.Name);
                Assert.Equal("HU-Hungary", ok.Single().to_addr.Country);
                Assert.Equal(2, errors.Count);
                Assert.Contains("Record 2 (Bela Nagy", errors[0]);
                Assert.Contains("missing consignee zip", errors[0]);
                Assert.Contains("Record 3 (Cecil Toth", errors[1]);
                Assert.Contains("consignee country", errors[1]);
            }
        }

        [Fact] public void FileDroppedIntoTheWatchedFolder_IsImported() => AppFolder.InProgram<ImportTests>(nameof(WatchedFolderBody));
        public static void WatchedFolderBody()
        {
            using (new TestDb())
            {
                range();
                string dir = AppFolder.NewTempDir(), done = Path.Combine(dir, "done"), name = "test " + Guid.NewGuid();
                var s = csvSettings("", done);
                // Init runs after saving so the watcher picks up this folder. The body waits until
                // in.csv lands in done, and the Count column gives 4 rows.
                s.AutoImport.Enabled = true; s.AutoImport.Folder = dir; s.AutoImport.Pattern = "*.csv";
                watching(name, dir, () => { s.Save(settingsFile, name, "PDI"); DataImport.FileSystemWatcher.Instance.Init(); }, () => File.Exists(Path.Combine(done, "in.csv")));
                Assert.Equal(4, parcels().Rows.Count);
                Assert.False(File.Exists(Path.Combine(dir, "in.csv")));
            }
        }

        [Fact] public void DatabaseSource_SettingsSavedUnderAName_AreLoadedAndImportedAgain() => AppFolder.InProgram<ImportTests>(nameof(DatabaseBody));
        public static void DatabaseBody()
        {
            using (var db = new TestDb())
            {
                range();
                // The source table is created in the test database itself and reached over ODBC
                // through the connection string held in lnkPathDB.Tag.
                mdlMain.ExecOnDB("CREATE TABLE orders (Name varchar(50), Street varchar(50), Zip varchar(10), City varchar(50), Country varchar(20))", false);
                mdlMain.ExecOnDB("INSERT INTO orders VALUES ('Anna Kiss', 'Fo utca 1', '1011', 'Budapest', 'HU')", false);
                string name = "test " + Guid.NewGuid();
                dismiss("Information");
                try
                {
                    using (var f = new frmDataImport())
                    {
                        f.Show();
                        f.btnNext.PerformClick();
                        f.cmbType.SelectedIndex = 1;
                        f.lnkPathDB.Tag = "Driver={MariaDB Unicode};Server=127.0.0.1;Port=3306;DATABASE=" + db.Name;
                        f.txtUser.Text = "brirodor";
                        f.txtPassword.Text = mdlMain.DBPWD;
                        f.btnConnect.PerformClick();
                        f.cmbTable.SelectedItem = "orders";
                        f.btnNext.PerformClick();
                        map(f, "Name", "Street", "Zip", "City", "Country");
                        toFinish(f);
                        // A database has no file to delete or move; its settings can be saved and its labels printed.
                        Assert.Equal(new[] { false, false, true, true }, new[] { f.chbDelete.Enabled, f.chbMove.Enabled, f.lblSaveSettings.Enabled, f.chbPrintAfterImport.Enabled });
                        // The settings are saved under a chosen name, and a second wizard loads
                        // them by that name and imports the one row.
                        naming(name, () => Ui.Call(f, "lblSaveSettings_Click", null, EventArgs.Empty));
                    }
                    using (var f = new frmDataImport())
                    {
                        f.Show();
                        f.lstSettings.SelectedItem = name;
                        finish(f);
                    }
                }
                finally { PclImportData.Delete(settingsFile, name); }
                Assert.Equal("Anna Kiss|1011|HU-Hungary", string.Join("|", parcels().Rows.Cast<DataRow>().Select(x => string.Join("|", x["to_name"], x["to_zip"], x["to_country"]))));
            }
        }

        [Fact] public void AutomaticImportWithDelete_ImportsADroppedFileAndDeletesIt() => AppFolder.InProgram<ImportTests>(nameof(AutoDeleteBody));
        public static void AutoDeleteBody()
        {
            using (new TestDb())
            {
                range();
                // The sample file lies outside the watched folder, so only in.csv ever appears
                // there.
                string dir = AppFolder.NewTempDir(), sample = Path.Combine(AppFolder.NewTempDir(), "sample.csv"), name = "test " + Guid.NewGuid();
                File.WriteAllText(sample, Csv);
                watching(name, dir, () =>
                {
                    using (var f = new frmDataImport())
                    {
                        f.Show();
                        f.btnNext.PerformClick();
                        // The sample file gives the wizard columns to map for the watched folder.
                        f.radTypeTXTA.Checked = true;
                        f.txtAutoImportFolder.Text = dir;
                        f.txtAutoImportPattern.Text = "*.csv";
                        Ui.Call(f, "setSampleFile", sample);
                        f.btnNext.PerformClick();
                        map(f, "Name", "Street", "Zip", "City", "Country");
                        toFinish(f);
                        f.chbDelete.Checked = true;
                        Assert.True(f.btnNext.Enabled);
                        // The last Next asks for a name, saves the settings and closes the wizard,
                        // and the watcher is then waiting for the dropped file.
                        naming(name, f.btnNext.PerformClick);
                        Assert.False(f.Visible);
                    }
                }, () => !File.Exists(Path.Combine(dir, "in.csv")));
                // No Count column is mapped here, so each of the three records gives one row,
                // against four in the watched-folder body.
                Assert.Equal(3, parcels().Rows.Count);
                // With Delete chosen the imported file is removed rather than moved, which leaves
                // the folder empty.
                Assert.Empty(Directory.GetFiles(dir));
            }
        }

        [Fact] public void Export_IsReadBackInTheConfiguredCodePage() => AppFolder.InProgram<ImportTests>(nameof(ExportBody));
        public static void ExportBody()
        {
            using (new TestDb())
            {
                string cfg = Path.Combine(Environment.GetEnvironmentVariable("XDG_CONFIG_HOME"), "BRIRODOR Connect", "config.xml");
                // The export code page in config.xml is switched to iso-8859-2. If that exact
                // element text is missing, Replace leaves the file unchanged.
                File.WriteAllText(cfg, File.ReadAllText(cfg).Replace("<CsvExport CodePage=\"UTF-8\" />", "<CsvExport CodePage=\"iso-8859-2\" />"));
                range();
                string nr = mdlMain.GetParcelNrs("360000001", "HU", "HU", 0, 1, false)[0];
                // A name with characters that exist in iso-8859-2, so reading the export back in
                // that encoding shows whether it was written in that code page.
                mdlMain.ExecOnDB($"UPDATE parcels SET to_name='Őri Ödön' WHERE parcelnr='{nr}'", false);
                string file = Path.Combine(AppFolder.NewTempDir(), "parcels.csv");
                // Closes boxes titled after the program or the test assembly that the export may
                // show.
                dismiss("BRIRODOR|BRIRODOR.Tests");
                mdlTemp.DataTableToCsv(mdlMain.GetDBData("SELECT parcelnr, to_name FROM parcels", false), file);
                // Each field is quoted and followed by "; ", the last one included.
                Assert.Equal(new[] { "\"parcelnr\"; \"to_name\"; ", $"\"{nr}\"; \"Őri Ödön\"; " }, File.ReadAllLines(file, Encoding.GetEncoding("iso-8859-2")));
            }
        }
    }
}
