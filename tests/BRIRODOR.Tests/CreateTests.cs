using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;
using static BRIRODOR.Tests.TestDb;

namespace BRIRODOR.Tests
{
    /// <summary>
    /// Labels made in frmCreate as a user makes them, each body on a fresh database in a copy of the
    /// program folder beside the web service stand-in (printed labels are sent on).
    /// </summary>
    public class CreateTests
    {
        /// <summary>frmCreate on an address book of a default sender and a consignee, and a range of the sender's client number; the consignee chosen.</summary>
        static frmCreate open(string consigZip)
        {
            mdlMain.ExecOnDB("INSERT INTO clients (name, zip, city, address, country, issender, defsender, pnrangeid) VALUES ('Sender Kft.','1011','Budapest','Fo utca','HU-Hungary',1,1,'360000001')", false);
            mdlMain.ExecOnDB("INSERT INTO clients (name, zip, city, address, housenumber, country) VALUES ('Consignee Kft.','" + consigZip + "','Szeged','Kossuth utca','5','HU-Hungary')", false);
            mdlMain.ExecOnDB("INSERT INTO pnrange (clientnr, fromnr, tonr, nextnr) VALUES ('360000001', 1000000000, 1000000099, 1000000000)", false);
            var f = new frmCreate();
            f.Show();
            Application.DoEvents();
            f.cmbConsig.SelectedIndex = 0;
            return f;
        }

        /// <summary>The box of service sid in the services window of f.</summary>
        static CheckBox service(frmCreate f, int sid) =>
            ((frmServices)typeof(frmCreate).GetField("REFServices", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(f)).pnlServices.Controls.Cast<CheckBox>().Single(c => (int)c.Tag == sid);

        [Fact]
        public void Labels_TakeNumbersFromTheRange_StoreParcelsAndServices_AndPrint()
        {
            using (var s = new StandIn()) s.Run<CreateTests>(nameof(LabelsBody));
        }

        public static void LabelsBody()
        {
            using (new TestDb())
            using (frmCreate f = open("6720"))
            {
                // COD and SMS notice (SM1, for the first parcel only).
                DateTime since = DateTime.Now.AddSeconds(-1);
                f.txtCod.Text = "1500";
                service(f, 18).Checked = true;
                f.print.PerformClick();
                string first = Pnr(1000000000);
                Assert.Equal("1|1|Consignee Kft.|1500.00|HUF", Cell("SELECT CONCAT_WS('|', nr, pcount, to_name, cod, curr) FROM parcels WHERE parcelnr='" + first + "' AND firstpnr=parcelnr"));
                Assert.Equal("1,18", Cell("SELECT GROUP_CONCAT(serviceid ORDER BY serviceid) FROM services WHERE parcelnr='" + first + "'"));
                // Looked up by its COD: a label of another test with the same number may land in ~/PDF meanwhile.
                Assert.Contains(first, PrintTests.WaitPdfText(since, "1500.00 HUF"));

                // Three parcels in one shipment; the services stay, SM1 goes on the first parcel only.
                since = DateTime.Now.AddSeconds(-1);
                f.cmbConsig.SelectedIndex = 0;
                f.txtCount.Text = "3";
                f.chbOneCons.Checked = true;
                f.print.PerformClick();
                string second = Pnr(1000000001);
                Assert.Equal("1,2,3", Cell("SELECT GROUP_CONCAT(nr ORDER BY nr) FROM parcels WHERE pcount=3 AND cod=0 AND firstpnr='" + second + "'"));
                Assert.Equal(second + ":18", Cell("SELECT GROUP_CONCAT(CONCAT(parcelnr, ':', serviceid)) FROM services WHERE parcelnr<>'" + first + "'"));
                Assert.Contains("3/3", PrintTests.WaitPdfText(since, Pnr(1000000003)));
                Assert.Equal("0", Cell("SELECT COUNT(*) FROM parcels WHERE printed IS NULL"));
            }
        }

        [Fact]
        public void ParcelShopDelivery_ThePointChosenIsStoredWithTheParcel()
        {
            using (var s = new StandIn()) s.Run<CreateTests>(nameof(DropOffBody));
        }

        public static void DropOffBody()
        {
            using (new TestDb())
            using (frmCreate f = open("6720"))
            {
                Ui.Answering("FrmSelect", d =>
                {
                    Ui.Find<TextBox>(d, "txtName").Text = "Kiss Anna";
                    Ui.Find<TextBox>(d, "txtPhone").Text = "+36301234567";
                    Ui.Find<TextBox>(d, "txtEmail").Text = "kiss@example.com";
                    Ui.Find<Button>(d, "btnOK").PerformClick();
                    if (d.Visible) d.Close();
                }, () => service(f, 28).Checked = true);
                f.print.PerformClick();
                Assert.Equal("28:HU-1011-SHOP01", Cell("SELECT CONCAT(serviceid, ':', info) FROM services"));
            }
        }

        [Fact]
        public void DangerousGoods_TakeOnlyAUNNumberThatTheConsigneesCountryAllows()
        {
            using (var s = new StandIn()) s.Run<CreateTests>(nameof(DangerousGoodsBody));
        }

        public static void DangerousGoodsBody()
        {
            using (new TestDb())
            using (frmCreate f = open("6720"))
            {
                CheckBox adr = service(f, 36);
                Func<string, List<string>> tick = un => Ui.Answering(() => adr.Checked = true, d => { if (d is frmInput i) { i.txtValue.Text = un; i.btnOK.PerformClick(); } });
                // The stand-in's ADR list of HU has 1950, not 1951.
                Assert.Contains("Error", tick("1951"));
                Assert.False(adr.Checked);
                Assert.DoesNotContain("Error", tick("1950"));
                Assert.True(adr.Checked);
                f.print.PerformClick();
                Assert.Equal("1950", Cell("SELECT info FROM services WHERE serviceid=36"));
            }
        }

        [Fact]
        public void AddressDialog_TheZipLookupFillsTheAddress_ValidFieldsStayWhiteBesideAnEmptyOne() => AppFolder.InProgram<CreateTests>(nameof(AddressBody));

        public static void AddressBody()
        {
            using (new TestDb())
            using (var f = new frmAddrChange { ClData = new mdlDataStructures.ClientData { Name = "", Zip = "6720", City = "Szeged", Address = "Kossuth utca 5", Country = "HU-Hungary" } })
            {
                f.Show();
                bool cityAtStart = true, cityAfter = false;
                // cities_hu.xml also holds a village without streets, which must not keep the file from loading.
                Ui.Answering("FrmSelectZC", z =>
                {
                    // Load pumps events between filling the search and the county list, so the answer waits for the counties.
                    var loaded = new Timer { Interval = 100 };
                    loaded.Tick += (s, e) =>
                    {
                        if (Ui.Find<ComboBox>(z, "cmbCounty").Items.Count == 0) return;
                        loaded.Dispose();
                        // The city box stays greyed till a county is chosen, here through the full-text search.
                        cityAtStart = Ui.Find<ComboBox>(z, "cmbCity").Enabled;
                        var search = Ui.Find<ComboBox>(z, "cmbSearch");
                        search.SelectedIndex = search.Items.Cast<string>().ToList().FindIndex(i => i.Contains("Nádor utca"));
                        Ui.Call(z, "cmbs_KeyUp", search, new KeyEventArgs(Keys.Return));
                        cityAfter = Ui.Find<ComboBox>(z, "cmbCity").Enabled;
                        Ui.Find<Button>(z, "btnOK").PerformClick();
                    };
                    loaded.Start();
                }, f.btnSelectZipCode.PerformClick);
                Assert.False(cityAtStart);
                Assert.True(cityAfter);
                Assert.Equal("1051 Budapest Nádor utca", f.txtZip.Text + " " + f.txtCity.Text + " " + f.txtAddress.Text);
                f.btnOk.PerformClick();
                Assert.Equal(Color.Red, f.txtName.BackColor);
                Assert.Equal(Color.White, f.txtZip.BackColor);
            }
        }

        [Fact]
        public void InvalidEntries_NoConsigneeIsMarkedTillChosen_CodIsRoundedOrRefused_AShortZipIsAskedFor()
        {
            using (var s = new StandIn()) s.Run<CreateTests>(nameof(InvalidBody));
        }

        public static void InvalidBody()
        {
            using (new TestDb())
            using (frmCreate f = open("672"))
            {
                f.cmbConsig.SelectedIndex = -1;
                f.print.PerformClick();
                Assert.Equal(Color.FromArgb(255, 0, 0), f.cmbConsig.BackColor);
                f.cmbConsig.SelectedIndex = 0;
                Assert.Equal(Color.White, f.cmbConsig.BackColor);

                f.txtCod.Text = "1234";
                typeof(frmCreate).GetMethod("txtCod_LostFocus", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(f, new object[] { null, EventArgs.Empty });
                Assert.Equal("1235", f.txtCod.Text);

                // Above the country's maximum: nothing is stored.
                f.txtCod.Text = "600000";
                f.print.PerformClick();
                Assert.Equal(Color.FromArgb(255, 0, 0), f.txtCod.BackColor);
                Assert.Equal("0", Cell("SELECT COUNT(*) FROM parcels"));

                // A three-digit zip opens frmChangeZip, which keeps a wrong one and takes a right one.
                f.txtCod.Text = "";
                var typed = new Queue<string>(new[] { "67", "6721" });
                var timer = new Timer { Interval = 300 };
                timer.Tick += (s, e) =>
                {
                    var zip = Application.OpenForms.OfType<frmChangeZip>().FirstOrDefault();
                    if (zip == null || typed.Count == 0) return;
                    zip.txtZip.Text = typed.Dequeue();
                    zip.btnOK.PerformClick();
                };
                timer.Start();
                f.print.PerformClick();
                timer.Stop();
                Assert.Empty(typed);
                Assert.Equal("6721", Cell("SELECT to_zip FROM parcels"));
            }
        }
    }
}
