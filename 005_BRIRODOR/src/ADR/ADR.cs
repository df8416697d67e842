/*
 * Keeps an in-memory, per-country cache of ADR lists that is filled on first request from a local
 * XML file and then brought up to date from a PHP web service. GetData is the single entry point:
 * on a cache miss it calls loadData, which reads the file and then always calls refreshData with
 * the file's Updated stamp. When the service returns a list, refreshData writes it back to the
 * file and merges it into the cache. DataAvailable and CheckUN are thin queries over GetData.
 */
namespace BRIRODOR.ADR
{
    using System.Collections.Generic;
    using System.Xml.Serialization;
    using System.Web;
    using System.Web.UI;
    using System.Web.Services;
    using System.Web.Services.Protocols;
    using System;
    using BRIRODOR.Utility;
    using System.IO;
    using BRIRODOR.Cities;
    using BRIRODOR.WSC;
    using System.Text;
    using System.Linq;
    using System.Windows.Forms;

    public class ADR
    {
        static ADR instance = null;
        static object locker = new object();

        /// <summary>
        /// The null check is repeated inside the lock so that two threads racing on first access
        /// still create only one instance.
        /// </summary>
        public static ADR This
        {
            get
            {
                if (instance == null)
                    lock (locker)
                    {
                        if (instance == null)
                            instance = new ADR();
                    }
                return instance;
            }
        }
        private ADR() { }
        /// <summary>
        /// Holds one AdrList per country code; it is created lazily on the first GetData call.
        /// </summary>
        List<AdrList> data { get; set; }

        //----------------------------------------------------------------------
        public List<AdrItem> GetData(string ctrCode)
        {
            // Country codes are matched in upper case, so "hu" and "HU" share one cache entry and
            // one file name.
            ctrCode = ctrCode.ToUpper();

            if (data == null)
                data = new List<AdrList>();

            AdrList list = data.FirstOrDefault(i => i.CtrCode == ctrCode);
            if (list != null)
                return list.Data;

            loadData(ctrCode);

            // This lookup succeeds only if the file or service list carries a CtrCode equal to the
            // upper-cased code.
            list = data.FirstOrDefault(i => i.CtrCode == ctrCode);
            if (list != null)
                return list.Data;

            // Nothing is cached for a miss, so the next call for the same code reads the file and
            // calls the service again.
            return new List<AdrItem>();
        }

        public bool DataAvailable(string ctrCode)
        {
            return GetData(ctrCode).Count > 0;
        }
        public bool CheckUN(string ctrCode, int un)
        {
            return GetData(ctrCode).Any(i => i.UN == un);
        }

        //----------------------------------------------------------------------

        void loadData(string ctrCode)
        {
            AdrList adrList = null;
            if (File.Exists(getADRFile(ctrCode)))
            {
                adrList = SerializationUtility.DeSerialize<AdrList>(getADRFile(ctrCode));
                if (adrList != null)
                    data.Add(adrList);
            }
            // DateTime.MinValue is sent when there is no readable local copy.
            refreshData(ctrCode, adrList != null ? adrList.Updated : DateTime.MinValue);
        }
        void refreshData(string ctrCode, DateTime updated)
        {
            PHPWebService ws = new PHPWebService();
            string message = ws.GetAdrList(ctrCode, updated);

            // A null response or the value "1" leaves both the cache and the file untouched.
            if (message != null && message != "1")
            {
                AdrList result = SerializationUtility.DeSerialize<AdrList>(Encoding.UTF8.GetBytes(message));
                // The file is overwritten so the next start of the application begins from this
                // newer list.
                SerializationUtility.Serialize(result, getADRFile(ctrCode));

                AdrList adrList = data.FirstOrDefault(i => i.CtrCode == ctrCode);

                if (adrList == null)
                    data.Add(result);
                else
                {
                    // Any existing entry is updated in place rather than added again, so each code
                    // has at most one entry.
                    adrList.Updated = result.Updated;
                    adrList.Data = result.Data;
                }
            }
        }
        string getADRFile(string ctrCode)
        {
            // The file lives next to the executable, for example ADR_HU.xml for code "HU".
            return Path.Combine(Application.StartupPath, String.Format("ADR_{0}.xml", ctrCode));
        }
    }
}
