/*
 * Requests a number range (fromnr to tonr, with sender data) from a remote web service for one
 * sender. orderPNRange converts the sender id to a country code through mdlMain and sends an
 * update_req with the export flag, sender id and password through a JS_WSC client as
 * "parcelNumberRanges"/"requestPNRange". It returns the resulting DTO_Response<update_resp>.
 * Errors reported through the client's ErrorOccured event are shown in a message box and logged.
 * Callers reach the class through the lazily created singleton This.
 */
using System;
using BRIRODOR.Utility;
using System.Data;
using BRIRODOR.WSC;


namespace BRIRODOR.DB
{
    public class PNRangeUtil
    {
        private class update_req
        {            
            public bool isexport { get; set; }
            public int senderid { get; set; }
            public string pwd { get; set; }
        }

        public class update_resp
        {
            public long fromnr { get; set; }
            public long tonr { get; set; }            
            public int senderid { get; set; }
            public string matchcode { get; set; }
            public int b2c { get; set; }
            public int pds { get; set; }
            
        }
        
        /// <summary>
        /// The second null check inside the lock stops a thread that waited on the lock from
        /// building a second instance.
        /// </summary>
        public static PNRangeUtil This
        {
            get
            {
                if (instance == null)
                {
                    lock (locker)
                    {
                        if (instance == null)
                        {
                            instance = new PNRangeUtil();
                        }
                    }
                }
                return instance;
            }
        }

        private PNRangeUtil() { }

        private static PNRangeUtil instance = null;
        private static object locker = new object();

        public DTO_Response<update_resp> orderPNRange (bool IsExport, int SenderId)
        {

            DTO_Response<update_resp> _return = new DTO_Response<update_resp>();

            try
            {

                string _ctrCode = mdlMain.CnrToCtrCode(SenderId.ToString());
                string pwd = "PNRANGE_SERVICE_PASSWORD";

                // PHPWebService
                JS_WSC wsc = new JS_WSC();
                wsc.ErrorOccured += new PHPWebService.ErrorOccuredHander(wsc_ErrorOccured);
                // The client's result replaces the empty response created above.
                _return = wsc.GetData<update_resp,update_req>(_ctrCode, "parcelNumberRanges", "requestPNRange",
                    new update_req() {isexport=IsExport, senderid=SenderId, pwd=pwd});
                
            }
            catch (Exception ex)
            {
                // If the call throws, the empty response is returned with status false and
                // errorcode -1. Only exceptions whose Source is "<UserException>" pass their
                // message on; all others get a generic text and are logged.
                _return.status = false;
                _return.errorcode = -1;
                if (ex.Source == "<UserException>")
                {
                    _return.errordesc = ex.Message;
                }
                else
                {
                    _return.errordesc = "Unexpected error. ";
                    BRIRODOR.Utility.Log.This.LogError("orderPNRange", _return.errordesc + " " + ex.Message);
                }
            }
            
            return _return;
        }

       
        private void wsc_ErrorOccured(PHPWebService sender, Exception ex)
        {
            System.Windows.Forms.MessageBox.Show(ex.ToString());
            BRIRODOR.Utility.Log.This.LogError("orderPNRange", ex.ToString());
        }

        
    }
}
