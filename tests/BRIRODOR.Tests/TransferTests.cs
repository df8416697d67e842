/*
 * Tests that printed parcels are sent and that their statuses are read back, each body inside its
 * own TestDb. Printed seeds a number range and one two-parcel shipment. The send test runs in a
 * StandIn copy and reads what the service stored; the other bodies run through
 * AppFolder.InProgram.
 */
using System;
using System.IO;
using Xunit;
using static BRIRODOR.Tests.TestDb;

namespace BRIRODOR.Tests
{
    public class TransferTests
    {
        /// <summary>
        /// Reads a file that the service wrote into its state folder. BodyState is resolved from
        /// the running program's folder, so this only finds the file inside a body started by
        /// StandIn.Run.
        /// </summary>
        internal static string Sent(string file) => File.ReadAllText(Path.Combine(StandIn.BodyState, file));

        /// <summary>Two printed parcels of one HU shipment of client 360000001.</summary>
        internal static string[] Printed()
        {
            // A range of ten numbers, 1000000000 to 1000000009, with the next at its start, so
            // GetParcelNrs can draw the two numbers of client 360000001 from it.
            mdlMain.ExecOnDB("INSERT INTO pnrange (clientnr, fromnr, tonr, nextnr) VALUES ('360000001', 1000000000, 1000000009, 1000000000)", false);
            string[] nrs = mdlMain.GetParcelNrs("360000001", "HU", "HU", 0, 2, false);
            // There is no WHERE, so every row of parcels is marked: in the new database, the rows
            // just drawn. firstpnr together with pcount 2 ties them into one shipment.
            mdlMain.ExecOnDB($"UPDATE parcels SET firstpnr='{nrs[0]}', pcount=2, printed='{DateTime.Now:yyyy.MM.dd-HH:mm:ss}', from_country='HU-Hungary', to_country='HU-Hungary', to_name='Buyer'", false);
            return nrs;
        }

        [Fact]
        public void Transfer_SendsThePrintedParcels_AndTheirStatusesComeBack()
        {
            using (var s = new StandIn()) s.Run<TransferTests>(nameof(TransferBody));
        }
        public static void TransferBody()
        {
            using (new TestDb())
            {
                string[] nrs = Printed();
                Assert.True(mdlDataTransfer.StartDataTransfer(false));
                // The IS NULL term is needed because NOT applied to NULL LIKE gives NULL, not
                // true. Without it, a row with no datasent at all would escape the count.
                Assert.Equal("0", Cell("SELECT COUNT(*) FROM parcels WHERE NOT datasent LIKE 'H:%' OR datasent IS NULL"));
                // parcels.txt holds each number without its leading zeros, followed by the client
                // number between pipes.
                foreach (string nr in nrs) Assert.Contains(nr.TrimStart('0') + "|360000001|", Sent("parcels.txt"));

                WSC.ParcelStatuses.Update();
                Assert.Equal("01,01", Cell("SELECT GROUP_CONCAT(stcode) FROM parcels"));
            }
        }

        [Fact] public void Transfer_ThatFails_LeavesTheParcelsUnsent() => AppFolder.InProgram<TransferTests>(nameof(FailedTransferBody));
        public static void FailedTransferBody()
        {
            using (new TestDb())
            {
                Printed();
                // With HttpDataSending at 0, the send takes the route whose failure is logged as
                // PutToFtp.
                mdlXml.SetXmlAttr("Settings", "HttpDataSending", "0", "");
                string log = Path.Combine(AppFolder.Dir, "errors.log");
                // The log's length before the send, so that only what this send adds is searched;
                // it is 0 when there is no log yet.
                long logged = File.Exists(log) ? new FileInfo(log).Length : 0;
                Assert.False(mdlDataTransfer.StartDataTransfer(false));
                Assert.True(mdlMain.DataSendingNeeded());
                Assert.Contains("PutToFtp - ", File.ReadAllText(log).Substring((int)logged));
                Assert.False(File.Exists(Path.Combine(AppFolder.Dir, "_")));
            }
        }

        [Fact] public void TrackAndTrace_ShowsTheStatusesAndTheTrackingLink() => AppFolder.InProgram<TransferTests>(nameof(TrackAndTraceBody));
        public static void TrackAndTraceBody()
        {
            using (new TestDb())
            using (var f = new frmTrackAndTrace())
            {
                string[] nrs = Printed();
                // Set before the form opens, so the form's first load shows the status of the
                // second parcel.
                mdlMain.ExecOnDB($"UPDATE parcels SET stcode='05', stinfo='Delivered' WHERE parcelnr='{nrs[1]}'", false);
                f.Show();
                Assert.Equal(2, f.dgvParcels.Rows.Count);
                // Moving the current cell to the second row is what makes lnkTT show that parcel's
                // link.
                f.dgvParcels.CurrentCell = f.dgvParcels.Rows[1].Cells[0];
                Assert.Equal("05", f.dgvParcels.Rows[1].Cells["Status"].Value);
                Assert.Equal($"https://online.parcel-carrier.example/tt?pclid={nrs[1]}&ctr=HU", f.lnkTT.Text);
            }
        }
    }
}
