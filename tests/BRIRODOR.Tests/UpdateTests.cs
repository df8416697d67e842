/*
 * StandIn starts the web service script on a free port with its own state folder, next to a copy
 * of the program folder whose config points at it. Bodies run in that copy and reach the state as
 * ../ws. UpdateTests serves update.xml and files from the state's update/live folder. It then
 * drives Updater and its events, or frmMain and frmNews, inside the copy.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net.Sockets;
using System.Threading;
using System.Windows.Forms;
using System.Xml.Linq;
using BRIRODOR.Update;
using Xunit;

namespace BRIRODOR.Tests
{
    /// <summary>
    /// The carrier web service stand-in on a free port with a fresh state folder (ws), beside a copy of the
    /// program folder (bin) whose config.xml points at it. Bodies run in the copy and find the state as ../ws.
    /// </summary>
    sealed class StandIn : IDisposable
    {
        /// <summary>
        /// One temporary root holds bin and ws side by side, which is what lets BodyState reach the
        /// state from bin.
        /// </summary>
        readonly string root = AppFolder.NewTempDir();
        readonly Process ws;
        public string Bin => Path.Combine(root, "bin");
        public string State => Path.Combine(root, "ws");
        /// <summary>
        /// Resolved from Application.StartupPath, so it names the state folder only in a body run
        /// from Bin.
        /// </summary>
        public static string BodyState => Path.Combine(Application.StartupPath, "..", "ws");

        public StandIn()
        {
            int port = AppFolder.FreePort();
            string script = Path.Combine(AppFolder.Dir, "..", "stubs", "webservice", "webservice.py");
            // With exec, python replaces the shell, so the Process is the server itself and Kill
            // in Dispose stops it. Its output is discarded.
            ws = Process.Start(new ProcessStartInfo("sh", $"-c 'exec python3 \"{script}\" {port} \"{State}\" >/dev/null 2>&1'") { UseShellExecute = false });
            // The program's own files: not the folders and the test link that other tests' runs change meanwhile.
            Directory.CreateDirectory(Bin);
            // Only top-level files are copied; subfolders and the test executable stay behind.
            foreach (string f in Directory.GetFiles(AppFolder.Dir).Where(f => Path.GetFileName(f) != "BRIRODOR.Tests.exe"))
                File.Copy(f, Path.Combine(Bin, Path.GetFileName(f)));
            XDocument cfg = XDocument.Load(Path.Combine(Bin, "config.xml"));
            cfg.Root.Element("WebService").SetAttributeValue("Host", "http://127.0.0.1:" + port);
            cfg.Save(Path.Combine(Bin, "config.xml"));
            // Polls up to 100 times at 100 ms, about 10 s. If the server never listens, the
            // constructor still returns and later calls fail.
            for (int i = 0; i < 100 && !listening(port); i++) Thread.Sleep(100);
        }

        /// <summary>
        /// A connect succeeds once the server accepts connections; a refused one throws
        /// SocketException and counts as not yet listening.
        /// </summary>
        static bool listening(int port)
        {
            try { using (new TcpClient("127.0.0.1", port)) return true; }
            catch (SocketException) { return false; }
        }

        public void Run<T>(string body) => AppFolder.InProgram<T>(body, dir: Bin);

        public void Dispose()
        {
            // The server is stopped before root is deleted, and that deletion takes both the copy
            // and the state with it.
            ws.Kill();
            ws.Dispose();
            Directory.Delete(root, true);
        }
    }

    /// <summary>Program update: Updater against the stand-in's update folder, then update.exe as DoUpdate starts it.</summary>
    public class UpdateTests
    {
        /// <summary>
        /// Under the running program's folder, which in a body is the copy.
        /// </summary>
        static string appUpdate => Path.Combine(Application.StartupPath, "AppUpdate");

        /// <summary>Runs a check and returns what the updater reported: found (or null on error), and the forced-update reason.</summary>
        static bool? check(out ForcedUpdateReason? reason)
        {
            var u = new Updater();
            bool? found = null;
            ForcedUpdateReason? forced = null;
            var done = new ManualResetEvent(false);
            // A found update does not release the wait by itself; the wait ends on ForcedUpdate.
            // An update without a forced reason would time out. After an error, found stays null.
            u.UpdateDone += n => { found = n; if (!n) done.Set(); };
            u.ForcedUpdate += r => { forced = r; done.Set(); };
            u.ErrorOccured += (s, ex) => done.Set();
            u.Start_Async();
            Assert.True(done.WaitOne(30000));
            reason = forced;
            return found;
        }

        [Fact]
        public void Update_IsFoundDownloadedAndAppliedByUpdateExe()
        {
            using (var s = new StandIn())
            {
                // update.xml offers Help.htm 1.10 and countries.xml 1.0 with a Scheduled forced
                // reason.
                string live = Directory.CreateDirectory(Path.Combine(s.State, "update", "live")).FullName;
                File.WriteAllText(Path.Combine(live, "update.xml"), "<Update Forced=\"Scheduled\"><Help.htm Version=\"1.10\"/><countries.xml Version=\"1.0\"/></Update>");
                File.WriteAllText(Path.Combine(live, "Help.htm"), "new help");
                string help = Path.Combine(s.Bin, "Help.htm"), oldHelp = File.ReadAllText(help);

                s.Run<UpdateTests>(nameof(UpdateBody));

                // update.exe replaces Help.htm only after the body's process ends, so this waits
                // up to 100 × 200 ms, about 20 s.
                for (int i = 0; i < 100 && File.ReadAllText(help) != "new help"; i++) Thread.Sleep(200);
                Assert.Equal("new help", File.ReadAllText(help));
                // The replaced file is kept in AppUpdate/Backup before the new one is copied in.
                Assert.Equal(oldHelp, File.ReadAllText(Path.Combine(s.Bin, "AppUpdate", "Backup", "Help.htm")));
                // countries.xml was not downloaded, because its installed version equals the
                // served 1.0.
                Assert.False(File.Exists(Path.Combine(s.Bin, "AppUpdate", "countries.xml")));
            }
        }
        public static void UpdateBody()
        {
            using (new TestDb())
            {
                // countries.xml is installed in the version update.xml names: only Help.htm is newer, 1.10 after 1.9.
                mdlXml.SetXmlAttr("Update/Files/countries.xml", "Version", "1.0", "");
                // Versions compare part by part: 1.10 has 10 after the dot, which is above 9. As
                // decimal text, 1.10 would be below 1.9.
                mdlXml.SetXmlAttr("Update/Files/Help.htm", "Version", "1.9", "");
                Assert.True(check(out ForcedUpdateReason? reason));
                Assert.Equal(ForcedUpdateReason.Scheduled, reason);
                // The download lands in AppUpdate, not in the program folder.
                Assert.Equal("new help", File.ReadAllText(Path.Combine(appUpdate, "Help.htm")));

                // Records the new version in the config, as the next assertion checks, and starts
                // update.exe.
                Updater.DoUpdate(false);
                Assert.Equal("1.10", mdlXml.GetXmlAttr("Update/Files/Help.htm", "Version", "", ""));
                // update.exe waits for the program it was started for: this process, which runs the program's code.
                Thread.Sleep(3000);
                // Still the old text while this process runs; the replacement is checked after the
                // body returns.
                Assert.NotEqual("new help", File.ReadAllText(Path.Combine(Application.StartupPath, "Help.htm")));
            }
        }

        [Fact]
        public void Update_FoundFromTheMainWindow_IsOfferedOnTheLinkAndCountedDown()
        {
            using (var s = new StandIn())
            {
                string live = Directory.CreateDirectory(Path.Combine(s.State, "update", "live")).FullName;
                File.WriteAllText(Path.Combine(live, "update.xml"), "<Update Forced=\"Scheduled\"><Help.htm Version=\"2.0\"/></Update>");
                File.WriteAllText(Path.Combine(live, "Help.htm"), "new help");
                s.Run<UpdateTests>(nameof(MainWindowBody));
            }
        }
        public static void MainWindowBody()
        {
            using (new TestDb("EN"))
            {
                var main = new frmMain();
                main.Show();
                main.mnuSearchForUpdate.PerformClick();
                // DoEvents keeps the window's message loop running while waiting up to 1500 × 20
                // ms, about 30 s, for the countdown bar to move.
                for (int i = 0; i < 1500 && main.pbarForcedUpdate.Value == 0; i++) { Application.DoEvents(); Thread.Sleep(20); }
                // The countdown runs; at its end it would start update.exe and the program again.
                main.tmrForcedUpdate.Stop();
                Assert.True(main.pbarForcedUpdate.Visible && main.pbarForcedUpdate.Value > 0);
                // The link is the main window's own: painted and clicked on its thread.
                Assert.True(main.lnkNewUpdate.Visible && !main.lnkNewUpdate.InvokeRequired);
                StartTests.pump();
                main.Close();
            }
        }

        [Fact]
        public void NoUpdate_WhenNothingIsServedOrEverythingIsInstalled()
        {
            using (var s = new StandIn())
                s.Run<UpdateTests>(nameof(NoUpdateBody));
        }
        public static void NoUpdateBody()
        {
            using (new TestDb())
            {
                // No update.xml is served yet, and the check reports false rather than the null of
                // an error.
                Assert.False(check(out _));
                string live = Directory.CreateDirectory(Path.Combine(StandIn.BodyState, "update", "live")).FullName;
                // The served and installed versions are both 2.0, and there is no Forced
                // attribute.
                File.WriteAllText(Path.Combine(live, "update.xml"), "<Update><Help.htm Version=\"2.0\"/></Update>");
                mdlXml.SetXmlAttr("Update/Files/Help.htm", "Version", "2.0", "");
                Assert.False(check(out ForcedUpdateReason? reason));
                Assert.Null(reason);
                // With nothing to install, no backup folder is made.
                Assert.False(Directory.Exists(Path.Combine(appUpdate, "Backup")));
            }
        }

        [Fact]
        public void News_ShowsInstalledVersionsAndKeepsTheNewsletterSetting()
        {
            using (var s = new StandIn())
            {
                s.Run<UpdateTests>(nameof(NewsBody));
                // The service stores the address followed by the newsletter flag 1 between pipes.
                Assert.StartsWith("news@example.hu|1|", File.ReadAllText(Path.Combine(s.State, "newsletters.txt")));
            }
        }
        public static void NewsBody()
        {
            using (new TestDb())
            {
                mdlXml.SetXmlAttr("Update/Files/Help.htm", "Version", "2.0", "");
                using (var f = new frmNews())
                {
                    f.Show();
                    // Each list entry is the file name, two spaces, then its installed version.
                    Assert.Contains("Help.htm  2.0", f.lstFiles.Items.Cast<string>());
                    f.txtEmail.Text = "news@example.hu";
                    f.chkNewsletter.Checked = true;
                    f.btnSave.PerformClick();
                }
                using (var f = new frmNews())
                {
                    f.Show();
                    // The address differs only in case; moving focus from the field into Close
                    // leaves the newsletter box checked on the new form.
                    f.txtEmail.Text = "News@example.hu";
                    f.ActiveControl = f.txtEmail;
                    f.ActiveControl = f.btnClose;
                    Assert.True(f.chkNewsletter.Checked);
                }
            }
        }
    }
}
