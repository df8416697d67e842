using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace BRIRODOR.Tests
{
    /// <summary>
    /// The start as a user meets it: bin/BRIRODOR.exe under Mono (My.Application: splash, language on
    /// the first run, login, main window), driven with xdotool, on a database of its own; and the
    /// program's users behind the login.
    /// </summary>
    public class StartTests
    {
        [Fact] public void Login_ChecksThePasswordAndTheRightsOfTheUser() => AppFolder.InProgram<StartTests>(nameof(LoginBody));
        public static void LoginBody()
        {
            using (new TestDb())
            {
                Assert.Equal(1, mdlMain.ExecOnDB("INSERT INTO users (username, password, isadmin) VALUES ('clerk', 'Pw', 0)", false));
                // The password check is case-sensitive: "pw" is refused for "Pw".
                Assert.False(LoginUtility.Login("clerk", "pw", true, false));
                // The right password is refused or accepted depending on the two flags; accepting
                // the clerk with both set true still leaves LastUser empty.
                Assert.False(LoginUtility.Login("clerk", "Pw", false, false));
                Assert.True(LoginUtility.Login("clerk", "Pw", true, true));
                Assert.Equal("", mdlXml.GetXmlAttr("Login", "LastUser", "", ""));
                // admin with an empty password logs in with both flags false, and is saved as
                // LastUser.
                Assert.True(LoginUtility.Login("admin", "", false, false));
                Assert.Equal("admin", mdlXml.GetXmlAttr("Login", "LastUser", "", ""));
            }
        }

        [Fact] public void Start_AsksLanguageOnce_RefusesAWrongPassword_ThenShowsTheMainWindow() => AppFolder.InProgram<StartTests>(nameof(StartBody), 240000);
        public static void StartBody()
        {
            using (new TestDb())
            {
                using (Process p = start())
                {
                    // Return accepts the preselected language, which is later checked to be EN.
                    key(window(p, "Language"), "Return");
                    string login = window(p, "Login");
                    // Tab moves the focus before "wrong" is typed into the login form.
                    key(login, "Tab");
                    AppFolder.xdotool("type --window " + login + " wrong");
                    key(login, "Return");
                    // The wrong password brings up an Error box, which Return dismisses.
                    key(window(p, "Error"), "Return");
                    // The form has lost its keyboard focus to the message box: a click gives it back.
                    AppFolder.xdotool("mousemove --window " + login + " 194 132 click 1");
                    // End and five BackSpaces erase "wrong", leaving the empty password that admin
                    // logs in with.
                    AppFolder.xdotool("key End BackSpace BackSpace BackSpace BackSpace BackSpace Return");
                    window(p, "BRIRODOR Connect");
                    p.Kill();
                }
                Assert.Equal("EN", mdlXml.GetXmlAttr("Settings", "Language", "", ""));
                Assert.Equal("admin", mdlXml.GetXmlAttr("Login", "LastUser", "", ""));
                // A second start goes straight to Login, so the language is asked only once.
                using (Process p = start())
                {
                    window(p, "Login");
                    p.Kill();
                }
            }
        }

        [Fact] public void Start_WithoutTheDatabase_ShowsTheErrorScreen() => AppFolder.InProgram<StartTests>(nameof(NoDbBody));
        public static void NoDbBody()
        {
            using (new TestDb("EN"))
            {
                string cfg = Path.Combine(Environment.GetEnvironmentVariable("XDG_CONFIG_HOME"), "BRIRODOR Connect", "config.xml");
                // With port 1 in config.xml the program cannot reach MariaDB and shows the
                // unhandled-exception screen.
                File.WriteAllText(cfg, File.ReadAllText(cfg).Replace("Port=3306", "Port=1"));
                using (Process p = start())
                {
                    // window() anchors the title with ^ and $, so the leading .* lets any prefix
                    // match.
                    window(p, ".*Unhandled exception");
                    p.Kill();
                }
            }
        }

        /// <summary>
        /// Each menu item of the main window against what it opens: a form (closed again at once), or
        /// an address handed to the system's opener (xdg-open, here a script that notes it).
        /// </summary>
        [Fact] public void MenuItems_OpenTheirFormsAndLinks() => AppFolder.InProgram<StartTests>(nameof(MenuBody));
        public static void MenuBody()
        {
            using (new TestDb("EN"))
            {
                string bin = AppFolder.NewTempDir(), links = Path.Combine(bin, "links");
                File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh\necho \"$1\" >> '" + links + "'\n");
                Process.Start("chmod", "+x " + bin + "/xdg-open").WaitForExit();
                Environment.SetEnvironmentVariable("PATH", bin + ":" + Environment.GetEnvironmentVariable("PATH"));
                LoginUtility.Login("admin", "", false, false);
                var main = new frmMain();
                main.Show();
                Assert.Equal("Welcome, admin!", main.lblWelcomeUser.Text);
                Assert.Matches(@"^Version \d+\.\d+", main.lblVer.Text);
                // Once the main window is shown, all six timers are running.
                Assert.All(new[] { main.tmrDataTransfer, main.tmrUpdateSt, main.tmrDataImport, main.tmrUpdateApp, main.tmrCheckClient, main.tmrCtrlProcess }, t => Assert.True(t.Enabled));
                var shown = new List<string>();
                // Every 200 ms the timer records and closes each visible form other than main,
                // including modal dialogs, whose own message loop still runs the timer.
                var closer = new System.Windows.Forms.Timer { Interval = 200 };
                closer.Tick += (s, e) =>
                {
                    foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f != main && f.Visible).ToList())
                    {
                        shown.Add(f.GetType().Name);
                        f.Close();
                    }
                };
                closer.Start();
                Func<MenuItem, string> open = item =>
                {
                    shown.Clear();
                    // Controls are enabled again before each click, because opening a form can
                    // leave them disabled.
                    mdlMain.EnableCtrls(main, true);
                    item.PerformClick();
                    // Waits up to 250 × 20 ms, five seconds in all, for a form to be seen.
                    for (int i = 0; i < 250 && shown.Count == 0; i++) { Application.DoEvents(); Thread.Sleep(20); }
                    return string.Join(",", shown);
                };
                var forms = new Dictionary<MenuItem, string>
                {
                    { main.custData, "frmCustomerData" }, { main.emtyDBItems, "frmEmptyDb" }, { main.mnuPrintCodList, "frmLabelList" },
                    { main.pnumbersItem, "frmParcelNum" }, { main.mnuOtherSettings, "frmPrintingTestPage" }, { main.addDelPwdItem, "frmDeletePwd" },
                    { main.mnuCommonTest, "frmCommonTest" }, { main.createItem, "frmCreate" }, { main.mnuListForPrint, "FrmListForPrint2" },
                    { main.mnuCtrlScan, "frmCtrlScan" }, { main.mnuSendClientEmail, "frmSendClientEmail" }, { main.mnuSendClientEmail2, "FrmSendEmails" },
                    { main.mnuSendClientSMS, "frmSendClientSMS" }, { main.mnuTT, "frmTrackAndTrace" }, { main.mnuPickupReq, "frmPickupReq" },
                    { main.mnuUpdateCOD, "frmUpdateCOD" }, { main.mnuPNRangeOrder, "frmPNRangeOrder" }, { main.mnuVerInfo, "frmNews" },
                    { main.createListItem, "frmCreateReport" }, { main.mnuLabelErase, "frmInput" }, { main.importItem, "frmDataImport" },
                    // The export's save dialog; answers on an empty database: the count, no parcels to accept or send, no update.
                    { main.exportItem, "DialogForm" }, { main.mnuParcelCount, "MessageBoxForm" }, { main.mnuDataAccept, "MessageBoxForm" },
                    { main.mnuAplExport, "MessageBoxForm" }, { main.mnuSearchForUpdate, "MessageBoxForm" },
                };
                // Contains on the joined names allows other forms to show up alongside the
                // expected one.
                foreach (var f in forms) Assert.Contains(f.Value, open(f.Key));

                // Ctrl+Alt+S shows the maintenance menu, whose item asks for a login.
                typeof(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(main, new object[] { new KeyEventArgs(Keys.Control | Keys.Alt | Keys.S) });
                Assert.True(main.mnuMaintenance.Visible);
                Assert.Contains("FrmLogin", open(main.mnuDeactivatePNRanges));

                foreach (MenuItem m in new[] { main.MenuItem2, main.MenuItem10, main.mnuHelp }) m.PerformClick();
                // Waits up to 50 × 100 ms for the three menu items to have written three lines to
                // the links file.
                for (int i = 0; i < 50 && (!File.Exists(links) || File.ReadAllLines(links).Length < 3); i++) Thread.Sleep(100);
                string[] urls = File.ReadAllLines(links);
                Assert.Contains(urls, u => u.EndsWith("/HU/hu/kapcsolat/reklamacio"));
                Assert.Contains(urls, u => u.EndsWith("entrycustoms?ctrcode=HU"));
                Assert.Contains(urls, u => u.EndsWith("/Help.htm"));

                // Processes events for two seconds before exit so the tooltip fade can finish.
                pump();
                main.exitItem.PerformClick();
                // Exit must dispose the main window.
                Assert.True(main.IsDisposed);
            }
        }

        /// <summary>E-services > Track and trace, opened beside the disabled main window: Close closes it and enables the main window again.</summary>
        [Fact] public void TrackAndTrace_ClosesAndEnablesTheMainWindow() => AppFolder.InProgram<StartTests>(nameof(TrackAndTraceBody));
        public static void TrackAndTraceBody()
        {
            using (new TestDb("EN"))
            {
                var main = new frmMain();
                main.Show();
                main.mnuTT.PerformClick();
                frmTrackAndTrace tt = main.OwnedForms.OfType<frmTrackAndTrace>().Single();
                // While Track and trace is open, the main window's print control is disabled.
                Assert.False(main.pctPrint.Enabled);
                tt.btnClose.PerformClick();
                Assert.True(tt.IsDisposed);
                Assert.True(main.pctPrint.Enabled);
                pump();
                main.Close();
            }
        }

        /// <summary>The language menu: frmSelLang saves the choice, and the main window and the messages show it.</summary>
        [Fact] public void Language_ChangedFromTheMainWindow() => AppFolder.InProgram<StartTests>(nameof(LanguageBody));
        public static void LanguageBody()
        {
            using (new TestDb("EN"))
            {
                var main = new frmMain();
                main.Show();
                Assert.Equal("Language...", main.setLangItem.Text);
                Ui.Answering(nameof(frmSelLang), f =>
                {
                    var dlg = (frmSelLang)f;
                    // LangData holds the language codes in the list's order, so the code's index
                    // selects its item.
                    dlg.lstLang.SelectedIndex = Array.IndexOf(dlg.LangData, "HU");
                    dlg.btnOK.PerformClick();
                }, main.setLangItem.PerformClick);
                Assert.Equal("HU", mdlXml.GetXmlAttr("Settings", "Language", "", ""));
                // Choosing HU also switches the UI culture to "hu", and the menu and message texts
                // below are checked in Hungarian.
                Assert.Equal("hu", Thread.CurrentThread.CurrentUICulture.Name);
                Assert.Equal("Nyelv...", main.setLangItem.Text);
                Assert.Equal("Utánvét összegének módosítása...", main.mnuUpdateCOD.Text);
                Assert.Equal("A két új jelszó nem egyezik.", mdlMain.GetMsg("PasswordsDiffer"));
                Assert.True(main.Visible);
                pump();
                main.Close();
            }
        }

        /// <summary>Lets the tooltip fade (a thread that paints through the form) finish before the form closes.</summary>
        internal static void pump() { for (int i = 0; i < 100; i++) { Application.DoEvents(); Thread.Sleep(20); } }

        /// <summary>
        /// Runs the program under mono from the test's base directory, where BRIRODOR.exe and its
        /// files lie.
        /// </summary>
        static Process start() =>
            Process.Start(new ProcessStartInfo("mono", "BRIRODOR.exe") { UseShellExecute = false, WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory });

        /// <summary>The visible window of that title, waited for while the program runs.</summary>
        static string window(Process p, string title)
        {
            // Tries up to 120 times, 500 ms apart (about 60 s), and stops early if the program has
            // exited; then it throws.
            for (int i = 0; i < 120 && !p.HasExited; i++)
            {
                // The title is anchored at both ends, and the first line of xdotool's output is
                // taken as the window id.
                string win = AppFolder.xdotool("search --onlyvisible --name \"^" + title + "$\"").Split('\n')[0].Trim();
                // Waits a further half second once found before returning the window id.
                if (win.Length > 0) { Thread.Sleep(500); return win; }
                Thread.Sleep(500);
            }
            throw new Exception("no window " + title);
        }

        /// <summary>
        /// Each key sequence is followed by a half-second pause so the program can react before the
        /// next step.
        /// </summary>
        static void key(string win, string keys) { AppFolder.xdotool("key --window " + win + " " + keys); Thread.Sleep(500); }
    }
}
