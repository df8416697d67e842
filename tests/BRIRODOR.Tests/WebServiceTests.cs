/*
 * Drives the app's forms against the web service and checks what gets recorded. Each [Fact] passes
 * the name of a static body method to run, which hands it to a StandIn, and every body works
 * inside a fresh TestDb. Printed and Sent come from the statically imported TestDb and
 * TransferTests. Files written under StandIn.BodyState feed the client check, and Ui.Answering
 * catches the dialogs raised by the action it runs.
 */
using System.IO;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using BRIRODOR.WSC;
using Xunit;
using static BRIRODOR.Tests.TestDb;
using static BRIRODOR.Tests.TransferTests;

namespace BRIRODOR.Tests
{
    public class WebServiceTests
    {
        /// <summary>
        /// Runs the named body through a StandIn, which is disposed even when the body throws.
        /// </summary>
        static void run(string body)
        {
            using (var s = new StandIn()) s.Run<WebServiceTests>(body);
        }

        [Fact] public void SelfTest_TurnsOnHttpSendingOnlyWhileTheServiceAnswers() => run(nameof(SelfTestBody));
        public static void SelfTestBody()
        {
            using (new TestDb())
            {
                mdlXml.SetXmlAttr("Settings", "HttpDataSending", "0", "");
                using (var f = new frmCommonTest()) f.Show();
                // Showing frmCommonTest with sending off turns HttpDataSending on while the
                // service answers.
                Assert.Equal("1", mdlXml.GetXmlAttr("Settings", "HttpDataSending", "", ""));
                Assert.True(PHPWebService.Test());

                // The service down: nothing listens on port 1.
                mdlXml.SetXmlAttr("WebService", "Host", "http://127.0.0.1:1", "");
                // Reset to 0 so the second show is checked from the same starting value as the
                // first.
                mdlXml.SetXmlAttr("Settings", "HttpDataSending", "0", "");
                using (var f = new frmCommonTest()) f.Show();
                Assert.Equal("0", mdlXml.GetXmlAttr("Settings", "HttpDataSending", "", ""));
                Assert.False(PHPWebService.Test());
            }
        }

        [Fact] public void CodChange_IsRecordedByTheService_OnlyForASentParcel() => run(nameof(CodChangeBody));
        public static void CodChangeBody()
        {
            using (new TestDb())
            using (var f = new frmUpdateCOD())
            {
                // The second printed parcel number; its leading zeros are trimmed for pclid below.
                string nr = Printed()[1];
                f.Show();
                f.txtParcelNum.Text = nr;
                // The comma decimal is sent as codamount 1500.5.
                f.txtCod.Text = "1500,5";
                f.txtEmail.Text = "shop@example.com";
                // Refused while the service has not received the parcel's data, with its error text.
                Assert.Equal(new[] { "Error" }, Ui.Answering(f.btnOk.PerformClick));
                Assert.NotEqual(DialogResult.OK, f.DialogResult);
                // Running the data transfer first lets the same click succeed.
                Assert.True(mdlDataTransfer.StartDataTransfer(false));
                f.btnOk.PerformClick();
                Assert.Equal(DialogResult.OK, f.DialogResult);
                Assert.Contains($"\"pclid\": {nr.TrimStart('0')}, \"senderids\": [360000001], \"email\": \"shop@example.com\", \"codamount\": 1500.5, \"ctrcode\": \"HU\"", Sent("cod.txt"));
            }
        }

        [Fact] public void PickupRequest_IsRecordedByTheService() => run(nameof(PickupBody));
        public static void PickupBody()
        {
            using (new TestDb())
            using (var f = new frmPickupReq())
            {
                // Called only for its setup; the returned numbers are not used.
                Printed();
                mdlMain.ExecOnDB("INSERT INTO clients (name, address, housenumber, zip, city, issender, defsender) VALUES ('Shop', 'Main street', '5', '1111', 'Budapest', 1, 1)", false);
                f.Show();
                f.txtTime.Text = "10-14";
                f.btnOk.PerformClick();
                Assert.Equal(DialogResult.OK, f.DialogResult);
                // The address field joins the inserted client's address and housenumber as "Main
                // street 5".
                Assert.Contains("\"ptime\": \"10-14\", \"clientnr\": \"360000001\", \"name\": \"Shop\", \"address\": \"Main street 5\", \"city\": \"Budapest\", \"ctrcode\": \"HU\"", Sent("pickups.txt"));
            }
        }

        [Fact] public void ClientCheck_StoresTheClientsCountriesWithoutPL() => run(nameof(ClientCheckBody));
        public static void ClientCheckBody()
        {
            using (new TestDb())
            {
                Printed();
                // Fields are pipe-separated; the fourth holds the countries, and PL is dropped
                // when they are stored.
                File.WriteAllText(Path.Combine(StandIn.BodyState, "clients.txt"), "360000001|Shop|1|DE;PL;SK|0|0\n");
                Clients.CheckDataAndLock();
                Assert.Equal("DE;SK", Cell("SELECT icountries FROM pnrange"));
            }
        }

        [Fact] public void ClientCheck_TheMainWindowNamesTheLockedClients() => run(nameof(LockedClientsBody));
        public static void LockedClientsBody()
        {
            using (new TestDb())
            {
                Printed();
                File.WriteAllText(Path.Combine(StandIn.BodyState, "clients.txt"), "360000001|Shop|0||0|0\n");
                var main = new frmMain();
                main.Show();
                string text = null;
                // The dialog's private msgbox_text field is read by reflection once Ui.Answering
                // catches the dialog.
                Ui.Answering(() =>
                {
                    Ui.Click(main, "tmrCheckClient_Tick");
                    // Pumps messages for at most 500 × 20 ms = 10 s, until the dialog's text has
                    // been read.
                    for (int i = 0; i < 500 && text == null; i++) { Application.DoEvents(); Thread.Sleep(20); }
                }, d => text = (string)d.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(d));
                Assert.Equal("These client numbers are locked:\r\n360000001", text);
            }
        }
    }
}
