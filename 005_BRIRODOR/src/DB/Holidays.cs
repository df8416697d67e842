/*
 * Supplies per-country holiday and workday lookups for date arithmetic, backed by an XML file
 * beside the executable and refreshed through PHPWebService. One lazily created shared instance
 * caches a date-keyed table per country code. GetData fills that cache, and CheckDate, IsHoliday,
 * IsWeekendDayHoliday and the GetNextWorkDay overloads read through it. The same class is also the
 * serialized file shape, carrying Updated, CtrCode and HData. AsyncInit can warm the cache on a
 * thread-pool thread, and GetData is synchronized on the instance so that warm-up and callers
 * never fill the dictionaries at the same time.
 */
using BRIRODOR.Utility;
using BRIRODOR.WSC;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace BRIRODOR.DB
{
    public class Holidays
    {
        #region Properties

        public DateTime Updated { get; set; }

        public string CtrCode { get; set; }

        public HolidayData[] HData { get; set; }

        #endregion Properties

        #region PrivateMembers

        private static Holidays instance = null;
        private static object locker = new object();

        /// <summary>
        /// A cached country table is reused for 1440 minutes, one day, after it was last loaded.
        /// </summary>
        private const int UPDATE_INTERVAL = 1440; //minutes

        private Dictionary<string, Dictionary<DateTime, HolidayData>> data;
        /// <summary>
        /// Holds the time each country's table was last loaded. A country with no entry here is
        /// fetched again on every GetData call.
        /// </summary>
        private Dictionary<string, DateTime> lastUpdate = new Dictionary<string, DateTime>();

        #endregion PrivateMembers

        #region PrivateConstructors

        private Holidays()
        { }

        #endregion PrivateConstructors

        #region PublicMethods

        /// <summary>
        /// Uses double-checked lazy creation. The outer test skips the lock once the instance
        /// exists, and the inner test stops two threads that both passed the first check from each
        /// creating an instance.
        /// </summary>
        public static Holidays This
        {
            get
            {
                if (instance == null)
                    lock (locker)
                    {
                        if (instance == null)
                            instance = new Holidays();
                    }

                return instance;
            }
        }

        public static void AsyncInit()
        {
            System.Threading.ThreadPool.QueueUserWorkItem(asyncInit);
        }

        /// <summary>
        /// Preloads every country code returned by mdlMain. A null list does nothing.
        /// </summary>
        private static void asyncInit(object state)
        {
            string[] ctrCodes = mdlMain.GetAllPNangeCtrCodes();
            if (ctrCodes != null)
                ctrCodes.ToList().ForEach(i => This.GetData(i));
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        public Dictionary<DateTime, HolidayData> GetData(string ctrCode)
        {
            if (data == null)
                data =  new Dictionary<string, Dictionary<DateTime, HolidayData>>();

            // Returns the cached table only when it exists and was loaded less than
            // UPDATE_INTERVAL minutes ago. Otherwise the file and the web service are consulted
            // again.
            if (data.ContainsKey(ctrCode) && lastUpdate.ContainsKey(ctrCode) && lastUpdate[ctrCode].AddMinutes(UPDATE_INTERVAL) >= DateTime.Now)
                return data[ctrCode];

            var file = Path.Combine(Application.StartupPath, string.Format("Holidays_{0}.xml", ctrCode));
            DateTime updated = DateTime.MinValue;

            Holidays holidays = null;
            if (File.Exists(file))
            {
                holidays = SerializationUtility.DeSerialize<Holidays>(file);
                if (holidays != null)
                    updated = holidays.Updated;
            }

            // The file is read again only when updateFromWeb reports newer data. In that case it
            // may have just rewritten the file.
            if (updateFromWeb(file, ctrCode, updated))
                holidays = SerializationUtility.DeSerialize<Holidays>(file);

            if (holidays != null)
            {
                // A date that appears more than once keeps its first entry. A missing HData array
                // yields an empty table that still counts as loaded.
                data[ctrCode] = (holidays.HData ?? new HolidayData[0]).GroupBy(i => i.Date).ToDictionary(k => k.Key, v => v.First());
                lastUpdate[ctrCode] = DateTime.Now;
            }
            else
                data[ctrCode] = new Dictionary<DateTime, HolidayData>();
            

            return data[ctrCode];
        }

        /// <summary>
        /// Returns true when the service answers "1", or when it returns XML that deserializes and
        /// is saved over the file. A null reply, an unparsable body or a failed save give false.
        /// </summary>
        private bool updateFromWeb(string file, string ctrCode, DateTime updated)
        {
            var updText = new PHPWebService().GetHolidays(ctrCode, updated);
            if (updText == "1")
                return true;

            if (updText != null)
            {
                var upd = SerializationUtility.DeSerialize<Holidays>(System.Text.Encoding.UTF8.GetBytes(updText));
                if (upd != null)
                    return SerializationUtility.Serialize<Holidays>(upd, file);
            }

            return false;
        }

        public void CheckDate(string ctrCode, DateTime date, out bool isHoliday, out bool isWorkday)
        {
            Dictionary<DateTime, HolidayData> locData;

            if (ctrCode != null && (locData = GetData(ctrCode)) != null)
            {
                HolidayData hd;
                if (locData.TryGetValue(date.Date, out hd))
                {
                    isHoliday = hd.IsH;
                    isWorkday = hd.IsW;
                    return;
                }
            }

            // This fallback applies when the code is null or the date has no entry. Saturday and
            // Sunday are holidays and every other day is a workday.
            isHoliday = date.DayOfWeek == DayOfWeek.Saturday || date.DayOfWeek == DayOfWeek.Sunday;
            isWorkday = !isHoliday;
        }

        /// <summary>
        /// Has no weekend fallback, unlike CheckDate. It is true only when the country's table
        /// marks the date as a holiday, and a null or empty code gives false.
        /// </summary>
        public bool IsWeekendDayHoliday(string ctrCode, DateTime date)
        {
            if (String.IsNullOrEmpty(ctrCode))
                return false;

            var locData = GetData(ctrCode);
            HolidayData hd;

            return locData != null && locData.TryGetValue(date.Date, out hd) && hd.IsH;
        }

        public bool NextSaturdayIsHoliday(string ctrCode)
        {
            var dt = DateTime.Now;
            while (dt.DayOfWeek != DayOfWeek.Saturday)
            {
                dt = dt.AddDays(1);
            }
            return IsWeekendDayHoliday(ctrCode, dt);
        }

        public bool IsHoliday(string ctrCode, DateTime value)
        {
            bool isHoliday;
            bool isWorkday;

            CheckDate(ctrCode, value, out isHoliday, out isWorkday);
            return isHoliday;
        }

        /// <summary>
        /// Counts forward from the day after initDay until count workdays have been seen. For
        /// example, with no table data, initDay Friday and count 2: Saturday and Sunday are
        /// skipped, Monday counts 1 and Tuesday counts 2, so Tuesday is returned. A count of zero
        /// or less returns initDay.
        /// </summary>
        public DateTime GetNextWorkDay(string ctrCode, DateTime initDay, int count)
        {
            int dCount = 0;
            int i = 1;

            bool nextIsHoliday, nextIsWorkday;
            while (i <= count)
            {
                CheckDate(ctrCode, initDay.AddDays(++dCount), out nextIsHoliday, out nextIsWorkday);
                if (nextIsWorkday)
                    i += 1;
            }

            return initDay.AddDays(dCount);
        }

        public DateTime GetNextWorkDay(string ctrCode, DateTime initDay, int count, string latestHourForSameDay)
        {
            // Compares "HH:mm" text, which orders like clock time. At 14:30 with a cut-off of
            // "16:00" the plain count is used; at 16:00 or later one extra workday is added.
            if (String.Compare(DateTime.Now.ToString("HH:mm"), latestHourForSameDay) < 0)
                return GetNextWorkDay(ctrCode, initDay, count);
            else
                return GetNextWorkDay(ctrCode, initDay, count + 1);
        }

        public DateTime GetNextWorkDay_ForPSS(string ctrCodeFrom, string ctrCodeTo, DateTime initDay, int count)
        {
            // A start date that is a holiday in the sending country first moves to that country's
            // next workday.
            if (IsHoliday(ctrCodeFrom, initDay))
                initDay = GetNextWorkDay(ctrCodeFrom, initDay, 1);

            var zone = Services.ServicesUtil.GetZone(ctrCodeFrom, ctrCodeTo);
            // Domestic and national routes use the sending country's national cut-off hour, and
            // every other zone uses the international one.
            string latestHour = zone == ZoneType.Domestic || zone == ZoneType.National ?
                Services.ServicesUtil.Instance.GetPSSLatestHour_Nat(ctrCodeFrom) :
                Services.ServicesUtil.Instance.GetPSSLatestHour_Int(ctrCodeFrom);

            return GetNextWorkDay(ctrCodeFrom, initDay, count, latestHour);
        }

        #endregion PublicMethods
    }
}
