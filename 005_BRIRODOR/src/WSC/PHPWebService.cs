/*
 * Talks to an HTTP service. Each request formats one of the URL templates with HOST and goes
 * through a new WebClient that carries the USER/PASSWORD credentials and a proxy for that URL.
 * Form posts go through sendData, which returns the reply as UTF-8 text, or gunzips it first when
 * the endpoint answers compressed. File uploads and update downloads call WebClient directly.
 * Exceptions are caught, passed to the ErrorOccured event, and turned into null or false, so
 * callers must subscribe to learn the cause. The static constructor installs a
 * certificate-validation callback for the whole process.
 */
using BRIRODOR.Update;
using BRIRODOR.Utility;
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;

namespace BRIRODOR.WSC
{
    public class PHPWebService
    {
        /// <summary>
        /// Static, so it is shared by all instances; it keeps the callback from being assigned more
        /// than once.
        /// </summary>
        private static bool certifValidCallbackIsSet = false;

        /// <summary>
        /// As an instance field initializer, this reads config.xml and the update type each time an
        /// instance is created. When the setting is absent, the Test update type selects the test
        /// host.
        /// </summary>
        protected String HOST = hostSetting() ?? (BRIRODOR.Update.Updater.GetUpdateType() == UpdateType.Test ? "https://datarequester.test.parcels.example" : "https://datarequester.parcels.example");

        /// <summary>config.xml WebService/@Host, when set, stands for the carrier's host.</summary>
        private static String hostSetting()
        {
            String host = ConfigMaintenance.This.GetXmlAttr("WebService", "Host");
            // An empty attribute becomes null, so the ?? in HOST falls through to the built-in
            // host.
            return host == "" ? null : host;
        }

        protected String USER = BRIRODOR.Update.Updater.GetUpdateType() == UpdateType.Test ? "YOUR_TEST_USER" : "YOUR_USER";
        protected String PASSWORD = BRIRODOR.Update.Updater.GetUpdateType() == UpdateType.Test ? "YOUR_TEST_PASSWORD" : "YOUR_PASSWORD";

        /// <summary>
        /// {0} is filled with HOST. getWebClient formats the same template, so the proxy is chosen
        /// for the exact URL being requested.
        /// </summary>
        private const String URL_SENDDATA = "{0}/glsconnect/sendData.php";
        private const String URL_SENDDATA_XML = "{0}/glsconnect/sendData_xml.php";
        private const String URL_SENDDATA_XML_EMERGENCY = "{0}/glsconnect/sendData_xml_emergency.php";
        private const String URL_REQPU = "{0}/glsconnect/reqPickup_1.php";
        private const String URL_GETST = "{0}/glsconnect/getStatuses.php";
        private const String URL_CHECKCLIENTS = "{0}/glsconnect/checkClients.php";
        private const String URL_CHECKTOURSDATASOURCE = "{0}/glsconnect/checkToursDataSource.php";
        private const String URL_GETDROPOFF = "{0}/glsconnect/getDropoffPoints_Gold.php";
        private const String URL_GETADRS = "{0}/glsconnect/getADRList.php";
        private const String URL_GETHOLIDAYS = "{0}/glsconnect/getHolidays.php";
        private const String URL_UPDATECOD = "{0}/glsconnect/updateCOD.php";
        private const String URL_TEST = "{0}/glsconnect/testReq.php";

        /// <summary>
        /// {1} is the lowercased update type and {2} the remote file; for example, Test and a.exe
        /// give HOST/glsconnect/update/test/a.exe.
        /// </summary>
        private const String UPDATE_URL = "{0}/glsconnect/update/{1}/{2}";

        private const String URL_SETNEWS = "{0}/glsconnect/setNewslettersConf.php";
        private const String URL_GETNEWS = "{0}/glsconnect/getNewslettersConf.php";

        /// <summary>
        /// Runs before the first instance is created or static member is used, so the callback is
        /// in place before any request.
        /// </summary>
        static PHPWebService()
        {
            setCertifValidCallback();
        }

        public Boolean Test(String ctrCode)
        {
            NameValueCollection data = new NameValueCollection() { { "ctrCode", ctrCode } };

            // Up to three attempts are made. Any reply other than "1", including null after a
            // failed call, leads to the next attempt.
            for (Int32 i = 0; i < 3; i++)
                if (sendData(URL_TEST, data, false) == "1")
                    return true;

            return false;
        }

        public static Boolean Test()
        {
            return (new PHPWebService()).Test("HU");
        }

        public static Boolean? IsDalveTorApi()
        {
            // Returns null when the service gives no reply or an empty one.
            return (new PHPWebService()).CheckToursDataSource();
        }

        public Boolean SendFile(String file)
        {
            Byte[] response;

            try
            {
                using (WebClient wc = this.getWebClient(URL_SENDDATA))
                    response = wc.UploadFile(String.Format(URL_SENDDATA, HOST), file);
            }
            catch (Exception ex)
            {
                this.onErrorOccured(ex);
                return false;
            }

            if (response == null)
                return false;

            // Success requires a body of exactly "1"; "1\n" or " 1" count as failure.
            return Encoding.UTF8.GetString(response) == "1";
        }

        public Boolean SendZIPXMLFile(String zipFile)
        {
            Byte[] response = null;

            try
            {
                using (WebClient wc = this.getWebClient(URL_SENDDATA_XML))
                    response = wc.UploadFile(String.Format(URL_SENDDATA_XML, HOST), zipFile);
            }
            catch (Exception ex)
            {
                // After an error, response stays null, and the method returns false below.
                this.onErrorOccured(ex);
            }

            if (response == null)
                return false;

            return Encoding.UTF8.GetString(response) == "1";
        }

        public Boolean SendZIPXMLFile(String zipFile, Boolean hasEmergency)
        {
            Byte[] response = null;

            try
            {
                // The same flag picks both the template used for the proxy and the upload URL.
                using (WebClient wc = this.getWebClient(hasEmergency ? URL_SENDDATA_XML_EMERGENCY : URL_SENDDATA_XML))
                    response = wc.UploadFile(String.Format(hasEmergency ? URL_SENDDATA_XML_EMERGENCY : URL_SENDDATA_XML, HOST), zipFile);
            }
            catch (Exception ex)
            {
                this.onErrorOccured(ex);
            }

            if (response == null)
                return false;

            return Encoding.UTF8.GetString(response) == "1";
        }

        public Boolean RequestPickup(string clientNr, DateTime pDate, string time, string cName, string cAddress, string cCity, string ctrCode, string cZipcode, string cPhone, string depotNr, string cEmail)
        {
            NameValueCollection pms = new NameValueCollection()
            {
                {"pdate", pDate.ToString("yyyy-MM-dd")},
                {"ptime", time},
                { "clientnr", clientNr },
                { "name", cName },
                { "address", cAddress },
                { "city", cCity },
                { "ctrcode", ctrCode },
                { "zipcode", cZipcode },
                { "phone", cPhone },
                { "depotnr", depotNr },
                { "email", cEmail },
            };

            string result = sendData(URL_REQPU, pms, false);

            // Any reply other than "1" is false, including null after an error.
            if (result == "1")
                return true;

            return false;
        }

        public String[] GetStatuses(String ctrCode, String[] pclids)
        {
            NameValueCollection data = new NameValueCollection()
            {
                { "ctrcode", ctrCode },
                { "pclids", String.Join(",", pclids) }
            };

            // true means the reply arrives gzip-compressed and is decoded by gzUnZip.
            String result = this.sendData(URL_GETST, data, true);

            if (!String.IsNullOrEmpty(result))
                return result.Split(new Char[] { '\n' }, StringSplitOptions.RemoveEmptyEntries);

            return null;
        }

        public KeyValuePair<Int32, Boolean>[] CheckClients(String ctrCode, String[] senderids)
        {
            NameValueCollection data = new NameValueCollection()
            {
                { "ctrcode", ctrCode },
                { "senderids", String.Join("|", senderids) }
            };

            String result = this.sendData(URL_CHECKCLIENTS, data, true);

            // Example: "12345:0|678:1|abc:0" gives 12345→false and 678→true. "abc" fails TryParse
            // and is dropped, as is a number that overflows Int32. An entry with no colon, such as
            // "999", counts as true; only an exact "0" marks false.
            if (!String.IsNullOrEmpty(result))
                return result.Split(new Char[] { '|' }, StringSplitOptions.RemoveEmptyEntries).Select(i => i.Split(new Char[] { ':' })).Where(i => Int32.TryParse(i[0], out Int32 intValue)).Select(i => new KeyValuePair<Int32, Boolean>(Convert.ToInt32(i[0]), i.Count() > 1 && i[1] == "0" ? false : true)).ToArray();

            return null;
        }

        public Clients.CheckClientData[] CheckClientsData(string ctrCode, string[] senderids)
        {
            NameValueCollection data = new NameValueCollection()
            {
                { "ctrcode", ctrCode },
                { "senderids", String.Join("|", senderids) }
            };

            String result = this.sendData(URL_CHECKCLIENTS, data, true);

            // Uses the same parsing as CheckClients, plus a third field. For example,
            // "12345:1:HU;PL" gives ClientNr 12345, NatClient true and ICountries "HU;PL"; with no
            // third part, ICountries is "".
            if (!String.IsNullOrEmpty(result))
                return result.Split(new Char[] { '|' }, StringSplitOptions.RemoveEmptyEntries).Select(i => i.Split(new Char[] { ':' })).Where(i => Int32.TryParse(i[0], out Int32 intValue)).Select(i => new Clients.CheckClientData() {ClientNr=Convert.ToInt32(i[0]),NatClient = i.Count() > 1 && i[1] == "0" ? false : true ,ICountries= i.Count()>2? i[2]:""  }).ToArray();

            return null;
        }

        public Nullable<Boolean> CheckToursDataSource()
        {
            NameValueCollection data = new NameValueCollection();

            // Sends no form fields and expects a plain-text reply. "1" maps to true, any other
            // non-empty text to false, and no reply to null.
            String result = this.sendData(URL_CHECKTOURSDATASOURCE, data, false);

            if (!String.IsNullOrEmpty(result))
                return result == "1";

            return null;
        }

        public String GetDropoffList(String ctrCode, DateTime updated)
        {
            // updated is sent as a 14-digit yyyyMMddHHmmss timestamp.
            NameValueCollection data = new NameValueCollection()
            {
                { "ctrcode", ctrCode },
                { "4glsco", "1" },
                { "pclshoptype", "3" },
                { "updated", updated.ToString("yyyyMMddHHmmss") }
            };

            String result = this.sendData(URL_GETDROPOFF, data, true);

            // An empty reply is also returned as null, so callers cannot tell it from a failed
            // request.
            if (!String.IsNullOrEmpty(result))
                return result;

            return null;
        }

        public String GetAdrList(String ctrCode, DateTime updated)
        {
            NameValueCollection data = new NameValueCollection()
            {
                { "ctrcode", ctrCode },
                { "updated", updated.ToString("yyyyMMddHHmmss") }
            };

            String result = this.sendData(URL_GETADRS, data, true);

            if (!String.IsNullOrEmpty(result))
                return result;

            return null;
        }

        public String GetHolidays(String ctrCode, DateTime updated)
        {
            NameValueCollection data = new NameValueCollection()
            {
                { "ctrcode", ctrCode },
                { "updated", updated.ToString("yyyyMMddHHmmss") }
            };

            String result = this.sendData(URL_GETHOLIDAYS, data, true);

            if (!String.IsNullOrEmpty(result))
                return result;

            return null;
        }

        public String UpdateCOD(String clientNr, String pclID, Decimal COD)
        {
            NameValueCollection data = new NameValueCollection()
            {
                { "clientnr", clientNr },
                { "pclid", pclID },
                { "cod", COD.ToString().Replace(",", ".") }
            };

            // Returns the raw reply text, or null when the request throws.
            return this.sendData(URL_UPDATECOD, data, false);
        }

        public Boolean SetNewslettersConf(String ctrCode, String emailAddress, Boolean hasAgreed, String senderIds)
        {
            NameValueCollection data = new NameValueCollection()
            {
                { "ctrcode", ctrCode },
                { "emailaddress", emailAddress },
                { "hasagreed", hasAgreed ? "1" : "0" },
                { "senderids", senderIds }
            };

            return this.sendData(URL_SETNEWS, data, false) == "1";
        }

        public Boolean GetNewslettersConf(String ctrCode, String emailAddress)
        {
            NameValueCollection data = new NameValueCollection()
            {
                { "ctrcode", ctrCode },
                { "emailaddress", emailAddress }
            };

            return this.sendData(URL_GETNEWS, data, false) == "1";
        }

        /// <summary>
        /// url is a template, not a finished address; HOST is inserted here and in getWebClient.
        /// The result is null when the call throws, when the response is null, or when gzUnZip
        /// fails.
        /// </summary>
        protected String sendData(String url, NameValueCollection data, Boolean encryptedResult)
        {
            Byte[] response;

            try
            {
                using (WebClient wc = this.getWebClient(url))
                    response = wc.UploadValues(String.Format(url, HOST), data);
            }
            catch (Exception ex)
            {
                this.onErrorOccured(ex);
                return null;
            }

            if (response == null)
                return null;

            if (encryptedResult)
                return gzUnZip(response);
            else
                return Encoding.UTF8.GetString(response);
        }

        public Boolean DownloadUpdateFile(UpdateType updateType, String remoteFile, String localFile)
        {
            // Example: Test with "a.exe" becomes HOST/glsconnect/update/test/a.exe.
            String url = String.Format(UPDATE_URL, HOST, updateType.ToString().ToLower(), remoteFile);

            try
            {
                using (WebClient wc = this.getWebClient(url))
                {
                    // The download is saved next to the target with a .gz suffix and then
                    // decompressed into localFile itself.
                    wc.DownloadFile(url, localFile + ".gz");

                    FileInfo f = new FileInfo(localFile + ".gz");

                    // An empty download counts as failure without raising ErrorOccured.
                    if (System.IO.File.Exists(localFile + ".gz") && f.Length == 0)
                        return false;
                    
                    if (!ZipUtil.Decompress(localFile + ".gz", localFile, true))
                    {
                        this.onErrorOccured(new Exception("Unable to decompress received file!"));

                        return false;
                    }

                    return true;
                }
            }
            catch (Exception ex)
            {
                this.onErrorOccured(ex);
                return false;
            }
        }

        /// <summary>
        /// Each call creates a new client, which callers dispose with using. url must still be a
        /// template so the proxy lookup sees the real address.
        /// </summary>
        protected WebClient getWebClient(String url)
        {
            return new WebClient()
            {
                Credentials = new NetworkCredential(USER, PASSWORD),
                Proxy = mdlMain.getProxySettings(String.Format(url, HOST))
            };
        }

        /// <summary>
        /// Returns null for missing or empty input without raising an event. A corrupt stream is
        /// reported through ErrorOccured and also gives null. StreamReader decodes the bytes as
        /// UTF-8 unless they start with a byte-order mark.
        /// </summary>
        protected String gzUnZip(Byte[] data)
        {
            if (data == null || data.Length == 0)
                return null;

            try
            {
                using (MemoryStream memoryStream = new MemoryStream(data))
                {
                    using (System.IO.Compression.GZipStream gZipStream = new System.IO.Compression.GZipStream(memoryStream, System.IO.Compression.CompressionMode.Decompress))
                    {
                        using (StreamReader streamReader = new StreamReader(gZipStream))
                        {
                            return streamReader.ReadToEnd();
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                this.onErrorOccured(ex);

                return null;
            }
        }

        #region Error handling and callbacks

        private static void setCertifValidCallback()
        {
            if (!PHPWebService.certifValidCallbackIsSet)
            {
                // This replaces any callback set elsewhere, for every HTTPS connection in the
                // process.
                System.Net.ServicePointManager.ServerCertificateValidationCallback = new System.Net.Security.RemoteCertificateValidationCallback(validateServerCertificate);

                PHPWebService.certifValidCallbackIsSet = true;
            }
        }

        private static bool validateServerCertificate(object sender, System.Security.Cryptography.X509Certificates.X509Certificate cert, System.Security.Cryptography.X509Certificates.X509Chain chain, System.Net.Security.SslPolicyErrors error)
        {
            // Accepts a certificate only when no SSL policy error is reported, so a name mismatch
            // or chain error rejects the connection.
            return error == System.Net.Security.SslPolicyErrors.None;
        }

        public delegate void ErrorOccuredHander(PHPWebService sender, Exception ex);
        public event PHPWebService.ErrorOccuredHander ErrorOccured;

        /// <summary>
        /// With no subscriber, the error is dropped and callers see only null or false.
        /// </summary>
        protected void onErrorOccured(Exception ex)
        {
            if (this.ErrorOccured != null)
                this.ErrorOccured(this, ex);
        }

        #endregion
    }
}
