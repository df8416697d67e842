using System;
using System.Diagnostics;
using System.IO;
using System.Threading;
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
                Assert.False(LoginUtility.Login("clerk", "pw", true, false));
                Assert.False(LoginUtility.Login("clerk", "Pw", false, false));
                Assert.True(LoginUtility.Login("clerk", "Pw", true, true));
                Assert.Equal("", mdlXml.GetXmlAttr("Login", "LastUser", "", ""));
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
                    key(window(p, "Language"), "Return");
                    string login = window(p, "Login");
                    key(login, "Tab");
                    AppFolder.xdotool("type --window " + login + " wrong");
                    key(login, "Return");
                    key(window(p, "Error"), "Return");
                    // The form has lost its keyboard focus to the message box: a click gives it back.
                    AppFolder.xdotool("mousemove --window " + login + " 194 132 click 1");
                    AppFolder.xdotool("key End BackSpace BackSpace BackSpace BackSpace BackSpace Return");
                    window(p, "BRIRODOR Connect");
                    p.Kill();
                }
                Assert.Equal("EN", mdlXml.GetXmlAttr("Settings", "Language", "", ""));
                Assert.Equal("admin", mdlXml.GetXmlAttr("Login", "LastUser", "", ""));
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
                File.WriteAllText(cfg, File.ReadAllText(cfg).Replace("Port=3306", "Port=1"));
                using (Process p = start())
                {
                    window(p, ".*Unhandled exception");
                    p.Kill();
                }
            }
        }

        static Process start() =>
            Process.Start(new ProcessStartInfo("mono", "BRIRODOR.exe") { UseShellExecute = false, WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory });

        /// <summary>The visible window of that title, waited for while the program runs.</summary>
        static string window(Process p, string title)
        {
            for (int i = 0; i < 120 && !p.HasExited; i++)
            {
                string win = AppFolder.xdotool("search --onlyvisible --name \"^" + title + "$\"").Split('\n')[0].Trim();
                if (win.Length > 0) { Thread.Sleep(500); return win; }
                Thread.Sleep(500);
            }
            throw new Exception("no window " + title);
        }

        static void key(string win, string keys) { AppFolder.xdotool("key --window " + win + " " + keys); Thread.Sleep(500); }
    }
}
