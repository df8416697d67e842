using System;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Threading;

namespace BRIRODOR.Tests
{
    /// <summary>
    /// The web service stand-in on a free port with a fresh state folder; the test's config
    /// (WebService/@Host) points at it. Use inside a TestDb.
    /// </summary>
    sealed class WebServiceStub : IDisposable
    {
        public readonly string State = AppFolder.NewTempDir();
        readonly Process proc;

        public WebServiceStub()
        {
            var l = new TcpListener(IPAddress.Loopback, 0);
            l.Start();
            int port = ((IPEndPoint)l.LocalEndpoint).Port;
            l.Stop();
            string py = Path.Combine(AppFolder.Dir, "..", "stubs", "webservice", "webservice.py");
            proc = Process.Start(new ProcessStartInfo("python3", $"\"{py}\" {port} \"{State}\"") { UseShellExecute = false, RedirectStandardOutput = true });
            mdlXml.SetXmlAttr("WebService", "Host", "http://127.0.0.1:" + port, "");
            for (int i = 0; i < 50; i++, Thread.Sleep(100))
                try { using (new TcpClient("127.0.0.1", port)) return; } catch (SocketException) { }
        }

        public string Read(string file) => File.Exists(Path.Combine(State, file)) ? File.ReadAllText(Path.Combine(State, file)) : "";

        public void Dispose()
        {
            if (!proc.HasExited) proc.Kill();
            proc.WaitForExit();
        }
    }
}
