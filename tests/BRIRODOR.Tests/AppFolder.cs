using System;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Threading;
using Xunit;

namespace BRIRODOR.Tests
{
    /// <summary>
    /// The program folder that the build fills (bin/ at the repository root), and runs of programs in it under Mono.
    /// The program reads its files from Application.StartupPath, which under the test host is the runner's folder:
    /// InProgram runs a test body in a process of this test exe started from the program folder instead.
    /// </summary>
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

        public static int FreePort()
        {
            var l = new TcpListener(IPAddress.Loopback, 0);
            l.Start();
            int port = ((IPEndPoint)l.LocalEndpoint).Port;
            l.Stop();
            return port;
        }

        public static string NewTempDir()
        {
            string dir = Path.Combine(Path.GetTempPath(), "brirodor-test-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(dir);
            return dir;
        }

        /// <summary>Runs the public static method body of type T in a process started from the program folder (or dir); fails with its error.</summary>
        public static void InProgram<T>(string body, int timeoutMs = 120000, string dir = null)
        {
            string self = new Uri(typeof(AppFolder).Assembly.CodeBase).LocalPath;
            string link = Path.Combine(dir ?? Dir, "BRIRODOR.Tests.exe");
            using (var ln = Process.Start(new ProcessStartInfo("ln", "-sf \"" + self + "\" \"" + link + "\"") { UseShellExecute = false }))
                ln.WaitForExit();
            var psi = new ProcessStartInfo("mono", "\"" + link + "\" " + typeof(T).FullName + " " + body)
            {
                UseShellExecute = false,
                RedirectStandardError = true,
                WorkingDirectory = dir ?? Dir,
            };
            psi.EnvironmentVariables["MONO_IOMAP"] = "all";
            psi.EnvironmentVariables["BRIRODOR_TESTS_DIR"] = Path.GetDirectoryName(self);
            // Where Mono finds what the exe's own attributes name (Application.ProductVersion reads them).
            psi.EnvironmentVariables["MONO_PATH"] = Path.GetDirectoryName(self);
            using (var p = Process.Start(psi))
            {
                var err = p.StandardError.ReadToEndAsync();
                if (!p.WaitForExit(timeoutMs)) { p.Kill(); throw new TimeoutException(body); }
                Assert.True(p.ExitCode == 0, body + " failed in the program folder:\n" + (err.Wait(5000) ? err.Result : ""));
            }
        }

        [STAThread]
        static int Main(string[] args)
        {
            AppDomain.CurrentDomain.AssemblyResolve += (s, e) =>
            {
                string file = Path.Combine(Environment.GetEnvironmentVariable("BRIRODOR_TESTS_DIR"), new AssemblyName(e.Name).Name + ".dll");
                return File.Exists(file) ? Assembly.LoadFrom(file) : null;
            };
            try
            {
                typeof(AppFolder).Assembly.GetType(args[0], true).GetMethod(args[1]).Invoke(null, null);
                return 0;
            }
            catch (TargetInvocationException ex)
            {
                Console.Error.WriteLine(ex.InnerException);
                return 1;
            }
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

        internal static string xdotool(string args)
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
