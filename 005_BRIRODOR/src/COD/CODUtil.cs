/*
 * Sends a changed cash-on-delivery amount for a parcel to a web service through one lazily created
 * shared instance. modifyCOD builds an update_req from the parcel, calls JS_WSC's "modifyCOD"
 * under "codChangeRequest" for the parcel's country, and returns the response. Client-reported
 * errors are shown and logged; exceptions become a failed response.
 */
using System;

namespace BRIRODOR.COD
{
    public class CODUtil
    {
        public static CODUtil This
        {
            get
            {
                // The outer check skips the lock after creation, and the inner check keeps two
                // racing threads from each building an instance.
                if (instance == null)
                {
                    lock (locker)
                    {
                        if (instance == null)
                        {
                            instance = new CODUtil();
                        }
                    }
                }
                return instance;
            }
        }
        private CODUtil()
        { }
        

        public WSC.DTO_Response<object> modifyCOD(mdlDataStructures.ParcelData ParcelData)
        {
            WSC.DTO_Response<object> resp = new WSC.DTO_Response<object>();
           
            try
            {
                WSC.JS_WSC wsc = new WSC.JS_WSC();
                wsc.ErrorOccured += new WSC.PHPWebService.ErrorOccuredHander(wsc_ErrorOccured);
                // A Country shorter than two characters makes Substring throw, ending in the catch
                // with errorcode -1.
                string countryCode = ParcelData.to_addr.Country.Substring(0, 2);
                // Non-numeric ParcelNr, ClientNr or Cod makes the Convert calls throw, also caught
                // below.
                resp = wsc.GetData<object, update_req>(countryCode, "codChangeRequest", "modifyCOD", new update_req()
                {
                    pclid = System.Convert.ToInt64(ParcelData.ParcelNr),
                    senderids = new int[] { System.Convert.ToInt32(ParcelData.ClientNr) },
                    email = AppSettings.This.GeneralSettings.ReportingEmail,
                    codamount = System.Convert.ToDecimal(ParcelData.Cod)
                });
            }
            catch (Exception ex)
            {
                resp.status = false;
                resp.errorcode = -1;
                resp.errordesc = "Unexpected error.";
                BRIRODOR.Utility.Log.This.LogError("modifyCOD", resp.errordesc + " " + ex.Message);
            }

            return resp;
        }

        private void wsc_ErrorOccured(WSC.PHPWebService sender, Exception ex)
        {
            // The message box blocks until closed, so logging happens only after that.
            System.Windows.Forms.MessageBox.Show(ex.ToString());
            BRIRODOR.Utility.Log.This.LogError("modifyCOD", ex.ToString());
        }

        private static CODUtil instance = null;

        private static object locker = new object();

        private class update_req
        {
            public Int64 pclid { get; set; }
            public int[] senderids { get; set; }
            public string email { get; set; }
            public decimal codamount { get; set; }
        }

        private class update_resp
        {
            public object data { get; set; }
        }
    }
}
