using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using BRIRODOR.Utility;

namespace BRIRODOR.Services
{
    /// <summary>
    /// The service catalogue and the per-country service rules, loaded once from services.xml
    /// beside the executable.
    /// </summary>
    public class ServicesUtil
    {
        public enum SvcErrType
        {
            None,
            InvalidCtrCode,
            OutOfRange
        }

        private const string SVCFILE = "services.xml";
        private static ServicesUtil instance = null;
        private static object locker = new object();

        public static ServicesUtil Instance
        {
            get
            {
                if (instance == null)
                {
                    lock (locker)
                    {
                        if (instance == null)
                        {
                            instance = new ServicesUtil();
                        }
                    }
                }
                return instance;
            }
        }

        private ServicesUtil()
        {
            Data = SerializationUtility.DeSerialize<services>(Path.Combine(Application.StartupPath, SVCFILE));
        }

        public services Data { get; private set; }

        /// <summary>
        /// ctr is a country code, or a country name that Countries knows ("HU-Hungary").
        /// </summary>
        public CODItem GetCODRecord(string ctr)
        {
            ctr = toCtrCode(ctr);
            return Data.COD?.FirstOrDefault(i => i.CtrCode == ctr);
        }

        public SDSItem GetSDSRecord(string ctr)
        {
            return Data.SDS?.FirstOrDefault(i => i.CtrCode == ctr);
        }

        /// <summary>
        /// The code of the insurance range holding cost for the country and direction; min and max
        /// bound all ranges of that country and direction. From and To are inclusive.
        /// </summary>
        public string GetINSGLOID(string ctr, bool isExport, decimal cost, out SvcErrType errType, out decimal min, out decimal max)
        {
            min = max = 0;
            var items = (Data.AddOnInsurance?.FirstOrDefault(i => i.CtrCode == ctr)?.item ?? new insServiceCtrItemItem[0])
                .Where(i => i.ForExport == isExport).ToArray();
            if (items.Length == 0)
            {
                errType = SvcErrType.InvalidCtrCode;
                return null;
            }

            min = items.Min(i => i.From);
            max = items.Max(i => i.To);
            var item = items.FirstOrDefault(i => i.From <= cost && cost <= i.To);
            errType = item == null ? SvcErrType.OutOfRange : SvcErrType.None;
            return item?.GLOID;
        }

        /// <summary>
        /// "HH:mm" cut-off for a pickup on the same day, or null when the country has none.
        /// </summary>
        public string GetPSSLatestHour_Nat(string ctr)
        {
            return Data.PSS_PRS?.FirstOrDefault(i => i.CtrCode == ctr)?.LatestHour_Nat;
        }

        public string GetPSSLatestHour_Int(string ctr)
        {
            return Data.PSS_PRS?.FirstOrDefault(i => i.CtrCode == ctr)?.LatestHour_Int;
        }

        /// <summary>
        /// Same country: Domestic; Hungary and Slovakia: HU_SK; no customs on either side: EU;
        /// else NonEU. A missing code gives NotSelected.
        /// </summary>
        public static ZoneType GetZone(string from, string to)
        {
            if (string.IsNullOrEmpty(from) || string.IsNullOrEmpty(to))
            {
                return ZoneType.NotSelected;
            }

            if (from == to)
            {
                return ZoneType.Domestic;
            }
            if ((from == "HU" && to == "SK") || (from == "SK" && to == "HU"))
            {
                return ZoneType.HU_SK;
            }
            return Countries.This.CustomsRequired(from) || Countries.This.CustomsRequired(to) ? ZoneType.NonEU : ZoneType.EU;
        }

        /// <summary>
        /// True when the service goes only on the first parcel of a multi-parcel shipment.
        /// </summary>
        public static bool SvcIsOnlyToFirst(int sid)
        {
            servicesItem svc;
            return Instance.Data.Names_D.TryGetValue(sid, out svc) && svc.OnlyFirstParcel == 1;
        }

        private static string toCtrCode(string ctr)
        {
            CountryRecord cr;
            return Countries.This.GetRecord(ctr, out cr) ? cr.CtrCode : ctr;
        }
    }
}
