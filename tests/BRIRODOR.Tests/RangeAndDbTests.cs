using System;
using System.Diagnostics;
using System.IO;
using System.Net.Sockets;
using System.Windows.Forms;
using Xunit;

namespace BRIRODOR.Tests
{
    /// <summary>
    /// The database dialogs that frmCreate opens: ordering a parcel-number range, choosing the database.
    /// </summary>
    public class RangeAndDbTests
    {
        static string cell(string sql) => Convert.ToString(mdlMain.GetDBData(sql, false).Rows[0][0]);

        [Fact]
        public void RangeOrder_StoresTheRangeTheServiceHandsOut() => AppFolder.InProgram<RangeAndDbTests>(nameof(RangeOrderBody));

        public static void RangeOrderBody()
        {
            var l = new TcpListener(System.Net.IPAddress.Loopback, 0);
            l.Start();
            int port = ((System.Net.IPEndPoint)l.LocalEndpoint).Port;
            l.Stop();
            string script = Path.Combine(Path.GetDirectoryName(AppFolder.Dir), "stubs", "webservice", "webservice.py");
            using (var ws = Process.Start(new ProcessStartInfo("python3", "\"" + script + "\" " + port + " \"" + AppFolder.NewTempDir() + "\"") { UseShellExecute = false }))
            using (new TestDb())
            {
                mdlXml.SetXmlAttr("WebService", "Host", "http://127.0.0.1:" + port);
                for (int i = 0; i < 50; i++)
                    try { new TcpClient("127.0.0.1", port).Close(); break; }
                    catch (SocketException) { System.Threading.Thread.Sleep(200); }
                using (var f = new frmPNRangeOrder("360000001", false))
                {
                    f.Show();
                    Application.DoEvents();
                    f.btnOk.PerformClick();
                }
                ws.Kill();
                Assert.Equal("360000001|20000000001|20000001000|20000000001|0", cell("SELECT CONCAT_WS('|', clientnr, fromnr, tonr, nextnr, export) FROM pnrange"));
            }
        }

        [Fact]
        public void SelectDB_SwitchesTheProgramToTheChosenDatabase() => AppFolder.InProgram<RangeAndDbTests>(nameof(SelectDBBody));

        public static void SelectDBBody()
        {
            using (var db = new TestDb())
            {
                string other = db.Name + "b";
                mdlMain.ExecOnDB("CREATE DATABASE " + other, false);
                try
                {
                    using (var f = new frmSelectDB())
                    {
                        f.Show();
                        Application.DoEvents();
                        Assert.Equal(db.Name, f.lstDBs.SelectedItem);
                        f.lstDBs.SelectedItem = other;
                        f.okBtn.PerformClick();
                    }
                    Assert.Equal(other, mdlXml.GetXmlAttr("Database", "Name"));
                    Assert.Equal(other, cell("SELECT DATABASE()"));
                }
                finally
                {
                    mdlXml.SetXmlAttr("Database", "Name", db.Name);
                    mdlMain.ExecOnDB("DROP DATABASE IF EXISTS " + other, false);
                }
            }
        }
    }
}
