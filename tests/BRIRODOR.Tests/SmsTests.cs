/*
 * Sends SMS texts for two printed COD parcels from frmSendClientSMS and checks where the text ends
 * up: in smsdata flagged for immediate sending, and as the SMS service of the shipment built by
 * ParcelDataCollector. The second parcel's number is invalid, so its dialog is cancelled and only
 * the first parcel gets a row.
 */
using System.Data;
using System.Linq;
using System.Windows.Forms;
using BRIRODOR.DataSending;
using DTU;
using Xunit;

namespace BRIRODOR.Tests
{
    public class SmsTests
    {
        [Fact] public void SmsText_IsStoredForTheDataTransfer_AndAWrongNumberIsAskedFor() => AppFolder.InProgram<SmsTests>(nameof(SmsBody));
        public static void SmsBody()
        {
            using (new TestDb())
            {
                // The second number uses 60, which is not an HU operator code; this number
                // triggers the "SMS number" dialog.
                string[] nrs = { "20212345678", "20212345689" }, numbers = { "+36 30 123 4567", "+36 60 123 4567" };
                for (int i = 0; i < 2; i++)
                    mdlMain.ExecOnDB("INSERT INTO parcels (parcelnr, firstpnr, nr, pcount, clientnr, from_name, from_country, to_name, to_country, cod, curr, smsnr, printed, imported) " +
                        $"VALUES ('{nrs[i]}', '{nrs[i]}', 1, 1, '360000001', 'Shop', 'HU-Hungary', 'Buyer', 'HU-Hungary', 12500, 'HUF', '{numbers[i]}', '2026.01.02-10:00:00', '2026.01.02-10:00:00')");
                using (var f = new frmSendClientSMS())
                {
                    f.Show();
                    f.txtText.Text = "Parcel #ParcelNr#, COD #COD#";
                    foreach (ListViewItem it in f.lstParcels.Items) it.Checked = true;
                    // The second number has no operator code of HU: its dialog is cancelled, the parcel left out.
                    Assert.Equal(new[] { "SMS number", "Information" }, Ui.Answering(() => Ui.Click(f, "btnSave_Click")));
                }
                // #ParcelNr# and #COD# are replaced, and 12500 is written with two decimals and
                // the currency.
                const string text = "Parcel 20212345678, COD 12500.00 HUF";
                // Single proves that only one SMS row is queued, the one for the valid number.
                Assert.Equal(text, mdlMain.GetDBData("SELECT smstext FROM smsdata WHERE sendasap=1").Rows.Cast<DataRow>().Single()[0]);

                // GetData groups shipments by country code, and the shipment holding the first
                // parcel is picked from the HU group.
                Shipment s = new ParcelDataCollector(ParcelDataCollector.CollectionType.Regular).GetData()["HU"].Single(i => i.PclIDs.Contains(long.Parse(nrs[0])));
                // Service SM1 carries the SMS text and the normalized phone number as its info
                // items.
                ServiceInfo[] info = s.Services.Single(v => v.Code == "SM1").Info;
                Assert.Contains(info, i => i.InfoType == ServiceInfoType.SMSText && i.InfoData == text);
                Assert.Contains(info, i => i.InfoData == "+36301234567");
            }
        }
    }
}
