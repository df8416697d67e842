/*
 * Each fact prepares files with a StandIn and runs a static body through its Run. The body opens a
 * TestDb, queries the Holidays, DropoffPoints and ADR singletons and asserts their results. The
 * lists test runs its body twice and deletes dropoff_HU.xml and adr_HU.xml from s.State in
 * between, so both runs must give the same lists.
 */
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using BRIRODOR.DB;
using BRIRODOR.DropOff;
using Xunit;

namespace BRIRODOR.Tests
{
    /// <summary>The lists kept beside the program and refreshed from the web service: holidays, drop-off points, ADR.</summary>
    public class CacheTests
    {
        [Fact]
        public void Holidays_AnOlderFileIsReplacedByTheServicesCalendar()
        {
            using (var s = new StandIn())
            {
                // Seeds a calendar whose Updated is 2020-01-01 and that has one entry on
                // 2027-12-11; the body checks that GetData replaces it.
                File.WriteAllText(Path.Combine(s.Bin, "Holidays_HU.xml"), "<Holidays><Updated>2020-01-01T00:00:00</Updated><CtrCode>HU</CtrCode><HData>" +
                    "<HolidayData Date=\"2027-12-11T00:00:00\" IsH=\"true\" IsW=\"false\" /></HData></Holidays>");
                s.Run<CacheTests>(nameof(HolidaysBody));
            }
        }
        public static void HolidaysBody()
        {
            using (new TestDb())
                Holidays.This.GetData("HU");
            // Updated reads back from the file as 2026-11-30, which shows the file was rewritten
            // rather than kept.
            Assert.Equal(new DateTime(2026, 11, 30), BRIRODOR.Utility.SerializationUtility.DeSerialize<Holidays>(Path.Combine(Application.StartupPath, "Holidays_HU.xml")).Updated);
            // Thursday 24 to Sunday 27 December are not worked; Saturday 11 December 2027 is.
            Assert.Equal(new DateTime(2026, 12, 28), Holidays.This.GetNextWorkDay("HU", new DateTime(2026, 12, 23), 1));
            Assert.Equal(new DateTime(2027, 12, 11), Holidays.This.GetNextWorkDay("HU", new DateTime(2027, 12, 10), 1));
        }

        [Fact]
        public void DropoffPointsAndADR_AreListedFromTheServiceThenFromTheirFiles()
        {
            using (var s = new StandIn())
            {
                s.Run<CacheTests>(nameof(ListsBody));
                File.Delete(Path.Combine(s.State, "dropoff_HU.xml"));
                File.Delete(Path.Combine(s.State, "adr_HU.xml"));
                s.Run<CacheTests>(nameof(ListsBody));
            }
        }
        public static void ListsBody()
        {
            using (new TestDb())
                lists();
        }
        static void lists()
        {
            // The shop comes first and the locker second, and the indexes below rely on that
            // order.
            var points = DropoffPoints.This.GetData("hu");
            Assert.Equal(new[] { "HU-1011-SHOP01", "HU-6720-LOCK01" }, points.Select(p => p.ID));
            Assert.True(points[1].IsParcelLocker);
            Assert.Equal(DayOfWeek.Monday, points[0].Openings[0].Day);
            Assert.True(File.Exists(Path.Combine(Application.StartupPath, "DropOff_HU.xml")));
            Assert.True(ADR.ADR.This.CheckUN("hu", 1950));
        }
    }
}
