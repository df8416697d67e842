/*
 * Refreshes parcel statuses from the web service. It reads recent parcels that are not yet at
 * status 05, groups them by client country, and requests statuses in batches. Each returned line
 * is written back to the matching parcels row.
 */
using BRIRODOR.Utility;
using System;
using System.Data;
using System.Linq;

namespace BRIRODOR.WSC
{
    public static class ParcelStatuses
    {
        public static void Update()
        {
            int gIndex = 0;
            // Covers parcels printed within the last 45 days whose stcode is not 05 or is null.
            using (DataTable dt = mdlMain.GetDBData(String.Format("SELECT parcelnr, clientnr FROM parcels WHERE printed>='{0:yyyy.MM.dd}' AND (stcode<>'05' OR stcode is Null) ORDER BY parcelnr", DateTime.Now.AddDays(-45)), false, null, true))
            {
                if (dt != null && dt.Rows.Count > 0)
                {
                    PHPWebService wsc = new PHPWebService();
                    wsc.ErrorOccured+=wsc_ErrorOccured;

                    // gIndex keeps counting across all countries, so batches follow runs of 1000
                    // consecutive rows, and a country's first batch may be shorter. Example: 1500
                    // rows in one country go out as 1000 and then 500.
                    dt.AsEnumerable().Select(i=>new { CtrCode = mdlMain.CnrToCtrCode(Convert.ToString(i[1])), ParcelNr = mdlMain.ParcelNrFormat(Convert.ToString(i[0])) }).GroupBy(i=>i.CtrCode).SelectMany(i=>i.GroupBy(i2=>(int)(gIndex++/1000d)).Select(i2=>wsc.GetStatuses(i.Key, i2.Select(i3=>i3.ParcelNr).ToArray())).Where(i2=>i2!=null).Select(i2=>i2.Select(i3=>i3.Split('|'))).ToArray()).SelectMany(i=>i).ToList().ForEach(r =>
                    {
                        // Each reply line must have at least six '|'-separated fields: parcel
                        // number, weight, code, date, info and return flag.
                        mdlMain.ExecOnDB("UPDATE parcels SET realweight=" + mdlMain.MyCDbl_ForSql(r[1]) + ", stcode=" + mdlMain.PrepareCharField(r[2]) + ", stdate=" + mdlMain.PrepareCharField(r[3]) + ", stinfo=" + mdlMain.PrepareCharField(r[4]) + ", returntosender=" + toSqlFlag(r[5]) + " WHERE parcelnr='" + mdlMain.ParcelNrFormat(r[0])?.Replace("'", "''") + "'", true);
                    });
                }
            }
        }

        private static void wsc_ErrorOccured(PHPWebService sender, Exception ex)
        {
            Log.This.LogError("UpdateStatuses",String.Format("Unable to download statuses! {0}", ex));
        }

        /// <summary>
        /// A numeric value passes through as text, "true"/"false" become 1/0, and anything else
        /// (including null or blank) becomes NULL.
        /// </summary>
        private static string toSqlFlag(string value)
        {
            int n;
            bool b;
            string v = value?.Trim();
            if (Int32.TryParse(v, out n))
                return n.ToString();
            if (Boolean.TryParse(v, out b))
                return b ? "1" : "0";
            return "NULL";
        }
    }
}
