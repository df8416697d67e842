/*
 * Runs the label-printing parts of the program against a fresh TestDb and checks them through the
 * database and the PDFs that the cups-pdf printer writes. Helpers insert one-parcel shipments and
 * a number range with its default sender. The tests cover the list of unprinted shipments with
 * locking, filtering, printing and copies, printing by a scanned client reference, the date-ranged
 * label list report, clipboard import, ODBC scan-and-print with write-back and the check form, and
 * label deletion. Each fact runs its static body through AppFolder.InProgram, and PDFs are matched
 * only when written after a recorded start time.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using BRIRODOR.ScanAndPrint;
using Xunit;

namespace BRIRODOR.Tests
{
    /// <summary>
    /// The label list, the label lists (reports), scanning, Ctrl+C data and deleting labels. Labels and
    /// lists are printed to cups-pdf (see PrintTests).
    /// </summary>
    public class LabelListTests
    {
        /// <summary>
        /// Includes NonPublic and Static so that reflection can reach PrintTests.WaitPdfText, which
        /// is internal static.
        /// </summary>
        const BindingFlags Any = BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance | BindingFlags.Static;
        const string ClientNr = "360000001";

        /// <summary>
        /// WaitPdfText polls ~/PDF up to 120 times, 500 ms apart, and returns the pdftotext output
        /// of the first file written since then that contains expected.
        /// </summary>
        static string Pdf(DateTime since, string expected) => (string)typeof(PrintTests).GetMethod("WaitPdfText", Any).Invoke(null, new object[] { since, expected });

        static DataTable Query(string sql, params object[] prms) => mdlMain.dbQuery(sql, prms);

        /// <summary>A one-parcel shipment of ClientNr in Szeged.</summary>
        static void Parcel(string nr, string consignee, string clientRef, string printed) =>
            mdlMain.dbExec("INSERT INTO parcels (parcelnr, firstpnr, nr, pcount, clientnr, from_name, from_address, from_zip, from_city, from_country, to_name, " +
                "to_address, to_zip, to_city, to_country, clientref, weight, imported, printed) VALUES (?, ?, 1, 1, ?, 'Sender Kft.', 'Fo ter 1', '1011', 'Budapest', " +
                "'HU-Hungary', ?, 'Fo utca 1', '6720', 'Szeged', 'HU-Hungary', ?, 2, '2026.01.02-10:00:00', ?)", nr, nr, ClientNr, consignee, clientRef, printed);

        /// <summary>A parcel-number range of ClientNr (2000000..2000099) and the default sender on it.</summary>
        static void RangeAndSender()
        {
            // The range runs from 2000000 to 2000099, with nextnr at its start, so the first
            // number handed out is 2000000.
            mdlMain.dbExec("INSERT INTO pnrange (id, clientnr, clientname, fromnr, tonr, nextnr) VALUES (1, ?, 'Sender Kft.', 2000000, 2000099, 2000000)", ClientNr);
            mdlMain.dbExec("INSERT INTO clients (name, address, zip, city, country, issender, defsender, pnrangeid) VALUES ('Sender Kft.', 'Fo ter 1', '1011', 'Budapest', 'HU-Hungary', 1, 1, '1')");
        }

        [Fact]
        public void List_ShowsTheUnprintedShipments_PrintsTheTickedOne_OrCopiesOfIt() => AppFolder.InProgram<LabelListTests>(nameof(ListBody));

        public static void ListBody()
        {
            using (new TestDb())
            {
                RangeAndSender();
                Parcel("20200000011", "Alpha Kft.", "R1", null);
                Parcel("20200000022", "Beta Bt.", "R2", null);
                Parcel("20200000033", "Gamma Zrt.", "R3", "2026.01.02-11:00:00");
                var main = new frmMain();
                Ui.Call(main, "mnuListForPrint_Click", null, null);
                var f = main.OwnedForms.OfType<FrmListForPrint2>().Single();
                Application.DoEvents();
                // Gamma has a printed time, so only the two unprinted shipments, Alpha and Beta,
                // appear.
                Assert.Equal(2, f.dgvList.Rows.Count);
                // A wildcard typed amid the search text is searched for as it is.
                f.txtFilter.Text = "beta%bt";
                Assert.Equal(0, f.dgvList.Rows.Count);
                f.txtFilter.Text = "";
                // Cells[1] holds the parcel number; the row is found by value so the test does not
                // depend on the grid's order.
                int row = f.dgvList.Rows.Cast<DataGridViewRow>().Single(r => (string)r.Cells[1].Value == "20200000022").Index;
                // Setting the checkbox value and then calling the click handler for column 0
                // stands in for a user ticking the row; a lock row for that parcel is expected as
                // a result.
                f.dgvList.Rows[row].Cells[0].Value = 1;
                Ui.Call(f, "dgvList_CellContentClick", null, new DataGridViewCellEventArgs(0, row));
                Assert.Equal(1, Query("SELECT * FROM locks WHERE pclid='20200000022'").Rows.Count);

                // WaitPdfText skips files last written before this time, so PDFs from earlier
                // steps are not matched.
                DateTime since = DateTime.Now.AddSeconds(-1);
                Ui.Call(f, "btnPrintSelected_Click", null, null);
                Assert.Contains("Beta Bt.", Pdf(since, "20200000022"));
                // After printing, Beta drops out of the list and only Alpha is left; its lock is
                // gone as well.
                Assert.Equal("20200000011", f.dgvList.Rows.Cast<DataGridViewRow>().Single().Cells[1].Value);
                Assert.Equal(0, Query("SELECT * FROM locks").Rows.Count);

                // Print > several copies: the shipment and a copy of it under a new number of the range.
                f.dgvList.Rows[0].Cells[0].Value = 1;
                since = DateTime.Now.AddSeconds(-1);
                // The multiple-copies menu opens frmInput; the registered answer types 2 and
                // confirms.
                Ui.Answering("frmInput", i => { ((frmInput)i).txtValue.Text = "2"; ((frmInput)i).btnOK.PerformClick(); }, f.mnuMultiple.PerformClick);
                // The copy takes the first number of the range, TestDb.Pnr(2000000), and the PDF
                // holding that number must name Alpha.
                Assert.Contains("Alpha Kft.", Pdf(since, TestDb.Pnr(2000000)));
                // Both the original and its copy are marked as printed.
                Assert.Equal(2, Query("SELECT * FROM parcels WHERE to_name='Alpha Kft.' AND printed IS NOT NULL").Rows.Count);
                f.Close();
                main.Dispose();
            }
        }

        [Fact]
        public void ScanningAClientReference_PrintsItsLabel_AnUnknownOneIsReported() => AppFolder.InProgram<LabelListTests>(nameof(ScanClientRefBody));

        public static void ScanClientRefBody()
        {
            using (new TestDb())
            {
                Parcel("20200000011", "Alpha Kft.", "ORD-7", null);
                var f = new frmScanAndPrint();
                f.Show();
                f.txtClientRef.Text = "ORD-8";
                Ui.Call(f, "btnPrint_Click", null, null);
                // ORD-8 matches no parcel, so the status line reports the NoParcelData message
                // prefixed with the reference.
                Assert.Equal("ORD-8: " + mdlMain.GetMsg("NoParcelData"), f.lblStatus.Text);

                DateTime since = DateTime.Now.AddSeconds(-1);
                f.txtClientRef.Text = "ORD-7";
                Ui.Call(f, "btnPrint_Click", null, null);
                Assert.Contains("Alpha Kft.", Pdf(since, "20200000011"));
                // The printed column of the only parcel must now hold a value.
                Assert.NotEqual("", mdlMain.NZ(Query("SELECT printed FROM parcels").Rows[0][0]));
            }
        }

        [Fact]
        public void LabelList_ForADateRange_ListsThePrintedParcelsOfThoseDays() => AppFolder.InProgram<LabelListTests>(nameof(ReportBody));

        public static void ReportBody()
        {
            using (new TestDb())
            {
                Parcel("20200000011", "Alpha Kft.", "R1", "2026.01.10-09:00:00");
                Parcel("20200000022", "Beta Bt.", "R2", "2026.01.12-18:00:00");
                Parcel("20200000033", "Gamma Zrt.", "R3", "2026.01.13-08:00:00");
                // Tag carries the path of the report definition used, Report0.xml in the program's
                // Reports folder.
                var f = new frmLabelList { Tag = Application.StartupPath + "\\Reports\\Report0.xml" };
                f.Show();
                // The range from the 10th to the 12th takes in 09:00 on the 10th and 18:00 on the
                // 12th, so the To date covers its whole day; the parcel printed on the 13th stays
                // out.
                f.dtpFrom.Value = new DateTime(2026, 1, 10);
                f.dtpTo.Value = new DateTime(2026, 1, 12);
                DateTime since = DateTime.Now.AddSeconds(-1);
                Ui.Call(f, "btnPrint_Click", null, null);

                // The PDF is found by the report's title text.
                string pdf = Pdf(since, "Label list / COD list");
                Assert.Contains("20200000011", pdf);
                Assert.Contains("Beta Bt.", pdf);
                Assert.DoesNotContain("20200000033", pdf);
            }
        }

        [Fact]
        public void CopiedTextOfTwoLines_GivesTwoPrintedParcels() => AppFolder.InProgram<LabelListTests>(nameof(CtrlScanBody));

        public static void CtrlScanBody()
        {
            using (new TestDb())
            {
                RangeAndSender();
                var f = new frmCtrlScan();
                f.Show();
                f.chbEnabled.Checked = true;
                // Column order of each copied line: six tab-separated values map in turn to these
                // fields.
                f.txtFields.Text = "TO_NAME,TO_ADDRESS,TO_ZIP,TO_CITY,TO_COUNTRY,CLIENT_REF";
                Ui.Call(f, "btnOK_Click", null, null);
                // Two CRLF-terminated lines give two shipments, with client references C1 and C2.
                Clipboard.SetText("Alpha Kft.\tFo utca 1\t6720\tSzeged\tHU\tC1\r\nBeta Bt.\tKossuth utca 2\t1011\tBudapest\tHU\tC2\r\n");
                DateTime since = DateTime.Now.AddSeconds(-1);
                // Called directly with null, so the body does not go through a key press.
                frmCtrlScan.ProcessClipboard(null);

                DataTable saved = Query("SELECT clientref, printed, to_city FROM parcels ORDER BY clientref");
                // Ordering by clientref fixes the expected order as C1, C2.
                Assert.Equal(new[] { "C1", "C2" }, saved.Rows.Cast<DataRow>().Select(r => (string)r[0]));
                Assert.All(saved.Rows.Cast<DataRow>(), r => Assert.NotEqual("", mdlMain.NZ(r[1])));
                // Both labels are in one PDF: the file found by Alpha must also contain Beta.
                Assert.Contains("Beta Bt.", Pdf(since, "Alpha Kft."));
            }
        }

        [Fact]
        public void ScanAndPrint_OfAKnownReference_PrintsAndWritesBack_AnUnknownOneSavesNothing_ACheckedOneKeepsItsCorrections() => AppFolder.InProgram<LabelListTests>(nameof(ScanAndPrintBody));

        public static void ScanAndPrintBody()
        {
            using (var db = new TestDb())
            {
                // A second database, named after the test database plus "c", plays the external
                // order table that is read over ODBC; the finally block drops it.
                string cust = db.Name + "c";
                mdlMain.dbExec("CREATE DATABASE " + cust);
                try
                {
                    mdlMain.dbExec("CREATE TABLE " + cust + ".orders (ref VARCHAR(20), name VARCHAR(50), street VARCHAR(50), zip VARCHAR(10), city VARCHAR(50), pclid VARCHAR(20))");
                    // ORD-2 has an empty city and a street with no house number; it is used later
                    // to open the check form.
                    mdlMain.dbExec("INSERT INTO " + cust + ".orders (ref, name, street, zip, city) VALUES ('ORD-1', 'Delta Kft.', 'Fo utca 1', '6720', 'Szeged'), ('ORD-2', 'Epsilon Bt.', 'Fo utca', '6720', '')");
                    RangeAndSender();
                    // Settings are loaded before being changed, then saved and loaded again so
                    // that the program reads them back from the file.
                    AppSettings.This.LoadSettings();
                    AppSettings.ScanAndPrintSettings_Type s = AppSettings.This.ScanAndPrintSettings;
                    s.Enabled = true;
                    s.ODBCSettings.ConnectionString = "Driver={MariaDB Unicode};Server=127.0.0.1;UID=brirodor;PWD=" + mdlMain.DBPWD + ";DATABASE=" + cust;
                    s.DataReadSettings.Printing.TableName = "orders";
                    s.DataReadSettings.Printing.ReferenceField = new AppSettings.FieldType { Name = "ref", DataType = AppSettings.FDataType.Varchar };
                    // Quoted entries are constant SQL values, and bare names are columns of
                    // orders.
                    var src = new Dictionary<AppSettings.Fields, string> {
                        { AppSettings.Fields.CLIENTNR, "'" + ClientNr + "'" }, { AppSettings.Fields.CLIENT_REF, "ref" }, { AppSettings.Fields.FROM_NAME, "'Webshop Kft.'" },
                        { AppSettings.Fields.FROM_ADDRESS, "'Fo ter 1'" }, { AppSettings.Fields.FROM_ZIP, "'1011'" }, { AppSettings.Fields.FROM_CITY, "'Budapest'" },
                        { AppSettings.Fields.FROM_COUNTRY, "'HU'" }, { AppSettings.Fields.TO_NAME, "name" }, { AppSettings.Fields.TO_ADDRESS, "street" },
                        { AppSettings.Fields.TO_ZIP, "zip" }, { AppSettings.Fields.TO_CITY, "city" }, { AppSettings.Fields.TO_COUNTRY, "'HU'" },
                        { AppSettings.Fields.TO_CONTACT, "'Kiss Anna'" } };
                    // Only the fields listed in Printing.Fields that also appear in src get a new
                    // source; the rest keep theirs.
                    foreach (AppSettings.FieldData fd in s.DataReadSettings.Printing.Fields)
                        if (src.ContainsKey(fd.ID)) fd.Source = src[fd.ID];
                    // The first feedback entry writes the parcel number into orders.pclid of the
                    // row whose ref matches.
                    s.PrintingFeedBack[0].Enabled = true;
                    s.PrintingFeedBack[0].TableName = "orders";
                    s.PrintingFeedBack[0].UpdateField.Name = "pclid";
                    s.PrintingFeedBack[0].ReferenceField.Name = "ref";
                    AppSettings.This.SaveSettings();
                    AppSettings.This.LoadSettings();

                    var main = new frmMain();
                    main.txtSPValue.Text = "ORD-9";
                    Ui.Call(main, "processScan");
                    // The unknown reference ORD-9 must save no parcel.
                    Assert.Equal(0, Query("SELECT * FROM parcels").Rows.Count);

                    DateTime since = DateTime.Now.AddSeconds(-1);
                    main.txtSPValue.Text = "ORD-1";
                    Ui.Call(main, "processScan");
                    // Single also checks that exactly one parcel was made for ORD-1.
                    string pnr = (string)Query("SELECT parcelnr FROM parcels WHERE clientref='ORD-1'").Rows.Cast<DataRow>().Single()[0];
                    Assert.Contains(pnr, Pdf(since, "Delta Kft."));
                    // The feedback wrote the new parcel number back into the order table.
                    Assert.Equal(pnr, Query("SELECT pclid FROM " + cust + ".orders").Rows[0][0]);
                    // The constant TO_CONTACT source reaches the saved parcel.
                    Assert.Equal("Kiss Anna", TestDb.Cell("SELECT to_contact FROM parcels WHERE clientref='ORD-1'"));

                    // A missing city opens the check form; the street corrected there is stored, and with the
                    // house numbers left empty it is split into street and number as an unchecked order's is.
                    main.txtSPValue.Text = "ORD-2";
                    since = DateTime.Now.AddSeconds(-1);
                    string cityError = null;
                    Ui.Answering("FrmCheckData", c =>
                    {
                        var city = Ui.Find<ErrTextBox>(c, "txtCCity");
                        // The city's error text is read before the city is filled in, so it shows
                        // what the form reported for the empty value.
                        cityError = city.ErrorProvider.GetError(city);
                        city.Text = "Szeged";
                        Ui.Find<TextBox>(c, "txtCAddress").Text = "Kossuth utca 7";
                        Ui.Find<Button>(c, "btnOK").PerformClick();
                        // Closes the dialog if OK left it open, so processScan can return.
                        if (c.Visible) c.Close();
                    }, () => Ui.Call(main, "processScan"));
                    Assert.Equal(mdlMain.GetMsg("MustFill"), cityError);
                    string label = Pdf(since, "Epsilon Bt.");
                    Assert.Contains("Kossuth utca 7", label);
                    // The house number must not appear twice on the label.
                    Assert.DoesNotContain("Kossuth utca 7 7", label);
                    // CONCAT_WS joins with "|": the street and house number are stored separately,
                    // and the sender's "Fo ter 1" yields from_housenumber 1.
                    Assert.Equal("Kossuth utca|7|1", TestDb.Cell("SELECT CONCAT_WS('|', to_address, to_housenumber, from_housenumber) FROM parcels WHERE clientref='ORD-2'"));
                }
                finally { mdlMain.dbExec("DROP DATABASE " + cust); }
            }
        }

        [Fact]
        public void DeletingALabel_FreesItsShipmentsNumbers() => AppFolder.InProgram<LabelListTests>(nameof(LabelEraseBody));

        public static void LabelEraseBody()
        {
            using (new TestDb())
            {
                RangeAndSender();
                // Two numbers are taken from ClientNr's range for a HU-to-HU shipment.
                string[] nrs = mdlMain.GetParcelNrs(ClientNr, "HU", "HU", 0, 2, false);
                // Every parcel row gets the first number as firstpnr, so they form one shipment
                // under that number.
                mdlMain.dbExec("UPDATE parcels SET firstpnr=?", nrs[0]);
                var main = new frmMain();
                // The erase menu asks for a number in frmInput; the answer enters the shipment's
                // first number.
                Ui.Answering("frmInput", f => { ((frmInput)f).txtValue.Text = nrs[0]; ((frmInput)f).btnOK.PerformClick(); },
                             () => Ui.Call(main, "mnuLabelErase_Click", null, null));

                Assert.Equal(0, Query("SELECT * FROM parcels").Rows.Count);
                // Asking for one number again gives back nrs[0], so the deleted label's number is
                // free again.
                Assert.Equal(nrs[0], mdlMain.GetParcelNrs(ClientNr, "HU", "HU", 0, 1, false)[0]);
            }
        }
    }
}
