using System;
using System.Diagnostics;
using System.IO;
using System.Threading;

namespace BRIRODOR.Tests
{
    /// <summary>The program folder that the build fills (bin/ at the repository root), and runs of its programs under Mono.</summary>
    static class AppFolder
    {
        public static readonly string Dir = find();

        static string find()
        {
            for (var d = new DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory); d != null; d = d.Parent)
                if (File.Exists(Path.Combine(d.FullName, "bin", "update.exe")))
                    return Path.Combine(d.FullName, "bin");
            throw new DirectoryNotFoundException("bin/update.exe not found above the test folder");
        }

        public static string NewTempDir()
        {
            string dir = Path.Combine(Path.GetTempPath(), "brirodor-test-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(dir);
            return dir;
        }

        /// <summary>Runs exe under Mono in its own folder; when dismissTitle is given, presses Return on the first window of that title.</summary>
        public static int RunMono(string exe, string args, string dismissTitle = null, int timeoutMs = 60000)
        {
            var psi = new ProcessStartInfo("mono", "\"" + exe + "\" " + args)
            {
                UseShellExecute = false,
                WorkingDirectory = Path.GetDirectoryName(exe),
            };
            psi.EnvironmentVariables["MONO_IOMAP"] = "all";
            using (var p = Process.Start(psi))
            {
                if (dismissTitle != null)
                    for (int i = 0; i < 60 && !p.HasExited; i++)
                    {
                        string win = xdotool("search --name \"" + dismissTitle + "\"").Split('\n')[0].Trim();
                        if (win.Length > 0) { xdotool("key --window " + win + " Return"); break; }
                        Thread.Sleep(500);
                    }
                if (!p.WaitForExit(timeoutMs)) { p.Kill(); throw new TimeoutException(exe + " " + args); }
                return p.ExitCode;
            }
        }

        static string xdotool(string args)
        {
            var psi = new ProcessStartInfo("xdotool", args) { UseShellExecute = false, RedirectStandardOutput = true, RedirectStandardError = true };
            using (var p = Process.Start(psi))
            {
                string output = p.StandardOutput.ReadToEnd();
                p.WaitForExit();
                return output;
            }
        }
    }
}
