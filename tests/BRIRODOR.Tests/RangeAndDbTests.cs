/*
 * Covers two database dialogs: ordering a parcel-number range through StandIn, after which the
 * stored pnrange row is checked, and switching the program to another database through
 * frmSelectDB.
 */
using System;
using System.Windows.Forms;
using Xunit;
using static BRIRODOR.Tests.TestDb;

namespace BRIRODOR.Tests
{
    /// <summary>
    /// The database dialogs that frmCreate opens: ordering a parcel-number range, choosing the database.
    /// </summary>
    public class RangeAndDbTests
    {
        [Fact]
        public void RangeOrder_StoresTheRangeTheServiceHandsOut()
        {
            // This body runs through StandIn.Run instead of AppFolder.InProgram.
            using (var s = new StandIn()) s.Run<RangeAndDbTests>(nameof(RangeOrderBody));
        }

        public static void RangeOrderBody()
        {
            using (new TestDb())
            using (var f = new frmPNRangeOrder("360000001", false))
            {
                f.Show();
                Application.DoEvents();
                f.btnOk.PerformClick();
                // Expected clientnr, fromnr, tonr, nextnr and export; nextnr starts at fromnr, and
                // export is 0.
                Assert.Equal("360000001|2000000001|2000001000|2000000001|0", Cell("SELECT CONCAT_WS('|', clientnr, fromnr, tonr, nextnr, export) FROM pnrange"));
            }
        }

        [Fact]
        public void SelectDB_SwitchesTheProgramToTheChosenDatabase() => AppFolder.InProgram<RangeAndDbTests>(nameof(SelectDBBody));

        public static void SelectDBBody()
        {
            using (var db = new TestDb())
            {
                // The second database is named after the test database plus "b".
                string other = db.Name + "b";
                mdlMain.ExecOnDB("CREATE DATABASE " + other, false);
                try
                {
                    using (var f = new frmSelectDB())
                    {
                        f.Show();
                        Application.DoEvents();
                        // The list opens with the current database selected.
                        Assert.Equal(db.Name, f.lstDBs.SelectedItem);
                        f.lstDBs.SelectedItem = other;
                        f.okBtn.PerformClick();
                    }
                    Assert.Equal(other, mdlXml.GetXmlAttr("Database", "Name"));
                    Assert.Equal(other, Cell("SELECT DATABASE()"));
                }
                finally
                {
                    // The config is pointed back at the test database and the extra database
                    // dropped, even when an assertion fails.
                    mdlXml.SetXmlAttr("Database", "Name", db.Name);
                    mdlMain.ExecOnDB("DROP DATABASE IF EXISTS " + other, false);
                }
            }
        }
    }
}
