/*
 * Calls a PHP web service through sendData inherited from PHPWebService, sending a JSON-serialized
 * request as form fields and turning the JSON reply into a typed DTO_Response. Requests of one
 * specific type are logged before and after the call.
 */
using BRIRODOR.Utility;
using System;
using System.Collections.Specialized;
using System.Web;
using System.Web.Script.Serialization;
using System.Xml.Serialization;

using BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.MasterData;

namespace BRIRODOR.WSC
{
    public class JS_WSC:PHPWebService
    {
        /// <summary>
        /// Format string with one placeholder, passed to sendData as it stands.
        /// </summary>
        const string URL = "{0}/public/service.php";
        public DTO_Response<RESP> GetData<RESP, REQ>(string ctrCode, string module, string action, REQ reqData)
        {
            // MaxJsonLength at int.MaxValue lifts the serializer's default size limit for both the
            // request and the reply.
            JavaScriptSerializer jss = new JavaScriptSerializer() { MaxJsonLength = int.MaxValue };
            string reqstr = jss.Serialize(reqData);
            
            // Matches the full type name, where + marks a nested type, so only update_req nested
            // in BRIRODOR.DB.PNRangeUtil is logged; a fixed token in the request text is replaced
            // by #hidden# before writing.
            if (typeof(REQ).FullName=="BRIRODOR.DB.PNRangeUtil+update_req")
            {
                Log.This.LogError("orderPNRange - Start", $"<CtrCode>{ctrCode}</CtrCode><Module>{module}</Module><Action>{action}</Action><RequestData>{(reqstr==null ? "NULL" : reqstr.Replace("YOUR_SECRET_HERE", "#hidden#"))}</RequestData>");
            }

            NameValueCollection param = new NameValueCollection() {
                {"ctrcode", ctrCode },
                {"module", module },
                {"action", action },
                {"data", reqstr },
                {"plaininput", "1" },
                {"resultformat", "ENCODE" }
            };

            
            string resp = sendData(URL, param, true);

            if (typeof(REQ).FullName == "BRIRODOR.DB.PNRangeUtil+update_req")
            {
                Log.This.LogError("orderPNRange - End", $"<CtrCode>{ctrCode}</CtrCode><Module>{module}</Module><Action>{action}</Action><ResponseData>{(resp==null ? "NULL" : resp)}</ResponseData>");
            }

            // A null reply returns null instead of a DTO_Response, so callers must check before
            // reading status; a reply that is not valid JSON makes Deserialize throw.
            return (resp != null)? jss.Deserialize<DTO_Response<RESP>>(resp) : null;
            
            
        }
    }
}
