/*
 * Each fact passes its body's name to AppFolder.InProgram, which runs the body in a process
 * started from the program folder so that the forms find their files through
 * Application.StartupPath. Each body opens a TestDb, fills a form's controls, presses its buttons
 * and reads the database back with Cell. The count from Ui.Answering is the number of dialogs that
 * came up during a click, and here 0 stands for accepted and 1 for refused.
 */
using System;
using System.Windows.Forms;
using Xunit;
using static BRIRODOR.Tests.TestDb;

namespace BRIRODOR.Tests
{
    /// <summary>
    /// The data dialogs (address book, parcel-number ranges, emptying the database, deletion
    /// password) and the maintenance deactivation, through their buttons on a fresh database.
    /// </summary>
    public class DataDialogTests
    {
        /// <summary>
        /// Show raises Load, and DoEvents handles what Load queued, so the form is filled before
        /// the body sets its controls.
        /// </summary>
        static T shown<T>(T f) where T : Form { f.Show(); Application.DoEvents(); return f; }

        [Fact] public void CustomerData_AddsAndChangesAClient_TheDefaultSenderIsFound() => AppFolder.InProgram<DataDialogTests>(nameof(CustomerBody));
        public static void CustomerBody()
        {
            using (new TestDb())
            using (var f = shown(new frmCustomerData()))
            {
                f.txtName.Text = "Sender Kft.";
                f.txtZip.Text = "1011";
                f.txtCity.Text = "Budapest";
                f.txtAddress.Text = "Fo utca";
                f.txtHouseNumber.Text = "1";
                f.cmbCountry.SelectedItem = "Hungary";
                f.chbSender.Checked = f.chbDefSender.Checked = true;
                f.btnSave.PerformClick();
                // After saving, the list shows the client as its name and city.
                Assert.Equal("Sender Kft. - Budapest", f.lstClients.Text);
                // Ticking the default-sender box makes this client the one GetDefSender returns,
                // matched by its cid.
                Assert.Equal(Cell("SELECT cid FROM clients"), mdlMain.GetDefSender());
                // Choosing "Hungary" stores the country as "HU-Hungary".
                Assert.Equal("HU-Hungary", Cell("SELECT country FROM clients"));

                // Saving with the client still selected changes its existing row, so the city read
                // back is the new one.
                f.txtCity.Text = "Szeged";
                f.btnSave.PerformClick();
                Assert.Equal("Szeged", Cell("SELECT city FROM clients"));

                // A new client without a name is not stored.
                f.btnNew.PerformClick();
                Application.DoEvents();
                // New clears the country selection to -1.
                Assert.Equal(-1, f.cmbCountry.SelectedIndex);
                f.txtCity.Text = "Pecs";
                f.btnSave.PerformClick();
                Assert.Equal("1", Cell("SELECT COUNT(*) FROM clients"));
            }
        }

        [Fact] public void ParcelNum_AddedRangeIsListedWithTheNumbersLeft() => AppFolder.InProgram<DataDialogTests>(nameof(ParcelNumBody));
        public static void ParcelNumBody()
        {
            using (new TestDb())
            {
                using (var f = shown(new frmParcelNum { Tag = "FromMenu" }))
                {
                    // Client number 99 is refused, so no range row appears.
                    f.txtClientNr.Text = "99";
                    f.txtFrom.Text = "1000000000";
                    f.txtTo.Text = "1000000009";
                    f.btnAdd.PerformClick();
                    Assert.Equal(0, f.dgvRanges.Rows.Count);
                    // With 360000001 the range is added, and 1000000000 to 1000000009 inclusive
                    // leaves 10 numbers.
                    f.txtClientNr.Text = "360000001";
                    f.btnAdd.PerformClick();
                    Assert.Equal("10", Convert.ToString(f.dgvRanges.Rows[0].Cells["colRemain"].Value));
                }
                // Taking three numbers moves the range on, so a new form, opened without the
                // FromMenu tag, lists 10 − 3 = 7 left.
                mdlMain.GetParcelNrs("360000001", "HU", "HU", 0, 3, false);
                using (var f = shown(new frmParcelNum()))
                    Assert.Equal("7", Convert.ToString(f.dgvRanges.Rows[0].Cells["colRemain"].Value));
            }
        }

        [Fact] public void EmptyDb_DeletesTheAddressBookOnlyWithTheDeletionPassword() => AppFolder.InProgram<DataDialogTests>(nameof(EmptyDbBody));
        public static void EmptyDbBody()
        {
            using (new TestDb())
            using (var f = shown(new frmEmptyDb()))
            {
                mdlMain.ExecOnDB("INSERT INTO clients (name) VALUES ('A')");
                mdlMain.ExecOnDB("INSERT INTO settings (name, value) VALUES ('delpwd', 'secret')");
                // A wrong deletion password brings up one dialog and leaves the client in place.
                f.oldPwd.Text = "wrong";
                Assert.Equal(1, Ui.Answering(f.okBtn.PerformClick).Count);
                Assert.Equal("1", Cell("SELECT COUNT(*) FROM clients"));
                // The stored password empties clients without any dialog.
                f.oldPwd.Text = "secret";
                Assert.Equal(0, Ui.Answering(f.okBtn.PerformClick).Count);
                Assert.Equal("0", Cell("SELECT COUNT(*) FROM clients"));
            }
        }

        [Fact] public void DeletePwd_IsSetChangedAfterTheOldOneAndRemoved() => AppFolder.InProgram<DataDialogTests>(nameof(DeletePwdBody));
        public static void DeletePwdBody()
        {
            using (new TestDb())
            {
                // Opens a fresh frmDeletePwd for each call and returns how many dialogs its OK
                // brought up; the old password is typed only when its box is enabled, which it is
                // not on the first call, when none is stored.
                Func<string, string, string, int> ok = (oldPwd, newPwd, again) =>
                {
                    using (var f = shown(new frmDeletePwd()))
                    {
                        if (f.oldPwd.Enabled) f.oldPwd.Text = oldPwd;
                        f.newPwd.Text = newPwd;
                        f.newPwdAgain.Text = again;
                        return Ui.Answering(f.okBtn.PerformClick).Count;
                    }
                };
                // Returns null when no delpwd row exists, so a removed password is told apart from
                // an empty value.
                Func<string> stored = () => Cell("SELECT COUNT(*) FROM settings WHERE name='delpwd'") == "0" ? null : Cell("SELECT value FROM settings WHERE name='delpwd'");
                // The sequence sets a with no old password, refuses the wrong old x, refuses the
                // mismatched b and c and keeps a, sets b after the right old a, and removes the
                // row when the right old b comes with empty new fields.
                Assert.Equal(0, ok("", "a", "a"));
                Assert.Equal("a", stored());
                Assert.Equal(1, ok("x", "b", "b"));
                Assert.Equal(1, ok("a", "b", "c"));
                Assert.Equal("a", stored());
                Assert.Equal(0, ok("a", "b", "b"));
                Assert.Equal("b", stored());
                Assert.Equal(0, ok("b", "", ""));
                Assert.Null(stored());
            }
        }

        [Fact] public void DeactivatingRanges_WithTheDeletionPasswordDeletesThem() => AppFolder.InProgram<DataDialogTests>(nameof(DeactivateBody));
        public static void DeactivateBody()
        {
            using (new TestDb())
            {
                // Given the stored password pw, deleteParcelNumberRanges reports success and the
                // range table is empty afterwards.
                mdlMain.ExecOnDB("INSERT INTO pnrange (clientnr, fromnr, tonr, nextnr) VALUES ('360000001', 1, 9, 1)");
                mdlMain.ExecOnDB("INSERT INTO settings (name, value) VALUES ('delpwd', 'pw')");
                Assert.True(mdlMain.deleteParcelNumberRanges("pw"));
                Assert.Equal("0", Cell("SELECT COUNT(*) FROM pnrange"));
            }
        }
    }
}
