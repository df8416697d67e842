/*
 * Checks the client numbers stored in pnrange against the web service. The numbers are grouped by
 * the country code from mdlMain.CnrToCtrCode, and each group is sent as one request.
 * CheckDataAndLock first writes each client's icountries list and clears it for rows whose
 * iclientnr starts with 48. It then calls CheckAndLock, which raises LockedClientsOccured with
 * every client the service flags as inactive. Service errors are only logged through
 * wsc_ErrorOccured.
 */
using System;
using System.Data;
using System.Linq;

namespace BRIRODOR.WSC
{
    public static class Clients
    {
        public delegate void LockedClientsOccuredHandler(System.Collections.Generic.List<string> LockedClients);
        public static event LockedClientsOccuredHandler LockedClientsOccured;

        /// <summary>
        /// Asks the service, one request per country code, whether each distinct client number in
        /// pnrange is still active. Numbers reported with flag false are collected as nine-digit,
        /// zero-padded strings and handed to LockedClientsOccured.
        /// </summary>
        public static void CheckAndLock()
        {
            using (DataTable dt=mdlMain.GetDBData("SELECT clientnr FROM pnrange GROUP BY clientnr"))
            {
                if (dt != null && dt.Rows.Count > 0)
                {
                    PHPWebService wsc = new PHPWebService();
                    wsc.ErrorOccured += wsc_ErrorOccured;

                    // A country group whose request fails returns null and is dropped, so those
                    // clients are never reported.
                    var locked = dt.AsEnumerable().Select(i => new { CtrCode = mdlMain.CnrToCtrCode(Convert.ToString(i[0])), ClientNr = Convert.ToString(i[0]) }).GroupBy(i => i.CtrCode).Select(i => wsc.CheckClients(i.Key, i.Select(i2 => i2.ClientNr).ToArray())).Where(i => i != null).SelectMany(i => i).Where(i => !i.Value).Select(i => i.Key.ToString().PadLeft(9, '0')).ToList();
                    if (locked.Count > 0)
                        LockedClientsOccured?.Invoke(locked);
                }
            }
        }

        public static void CheckDataAndLock()
        {
            using (DataTable dt = mdlMain.GetDBData("SELECT clientnr FROM pnrange GROUP BY clientnr"))
            {
                if (dt != null && dt.Rows.Count > 0)
                {
                    PHPWebService wsc = new PHPWebService();
                    wsc.ErrorOccured += wsc_ErrorOccured;

                    // Convert.ToInt32 strips leading zeros, so "000012345" is sent as "12345", and
                    // a non-numeric value throws FormatException. Clients whose reply carries no
                    // country list are skipped.
                    var clientR = dt.AsEnumerable().Select(i => new { CtrCode = mdlMain.CnrToCtrCode(Convert.ToString(i[0])), ClientNr = Convert.ToInt32(i[0]).ToString() }).GroupBy(i => i.CtrCode).Select(i => wsc.CheckClientsData(i.Key, i.Select(i2 => i2.ClientNr).ToArray())).Where(i => i != null).SelectMany(i => i).Where(i => !String.IsNullOrWhiteSpace(i.ICountries)).ToList();
                    clientR.ForEach(r =>
                    {
                        // PL is removed from the list, so "HU;PL;SK" becomes "HU;SK". The WHERE
                        // clause matches both the padded and unpadded client number, and skips
                        // rows already holding that value.
                        mdlMain.ExecOnDB(String.Format("UPDATE pnrange SET icountries='{0}' WHERE (clientnr='{1}' or clientnr='{2}') ", r.ICountries?.Replace(";PL", "").Replace("PL;", "").Replace("PL", "").Replace("'", "''"), r.ClientNr.ToString().PadLeft(9, '0'), r.ClientNr) + " AND (icountries IS NULL OR icountries <> '" + r.ICountries?.Replace(";PL", "").Replace("PL;", "").Replace("PL", "").Replace("'", "''") + "')");
                    });
                    // This runs after all icountries writes, so rows whose iclientnr starts with
                    // 48 always end with NULL. It repeats once per element of clientR.
                    clientR.ForEach(r => { mdlMain.ExecOnDB("UPDATE pnrange SET icountries=NULL WHERE substring(iclientnr,1,2)='48' "); });

                    // CheckAndLock reads pnrange again and sends its own requests, separate from
                    // the ones above.
                    CheckAndLock();
                }
            }    
        }

        private static void wsc_ErrorOccured(PHPWebService sender, Exception ex)
        {
            Utility.Log.This.LogError("CheckClients", String.Format("Unable to download clients flag! {0}", ex));
        }

        /// <summary>
        /// Filled by PHPWebService.CheckClientsData from one colon-separated entry of the reply.
        /// </summary>
        public class CheckClientData
        {
            public int ClientNr;
            public bool NatClient;
            public string ICountries;
        }
    }
}
