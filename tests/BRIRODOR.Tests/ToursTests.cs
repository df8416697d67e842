using System.Collections.ObjectModel;
using System.IO;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using BRIRODOR.Tours;
using Microsoft.VisualBasic.ApplicationServices;
using Xunit;

namespace BRIRODOR.Tests
{
    /// <summary>The tours database from the stand-in's light (cities) and GEO (masterdata) sources, and routing by it.</summary>
    public class ToursTests
    {
        [Fact]
        public void ToursDatabase_IsFetchedFromEitherSourceAndRoutesZipsAndStreets()
        {
            using (var s = new StandIn())
                s.Run<ToursTests>(nameof(ToursBody));
        }
        public static void ToursBody()
        {
            using (new TestDb())
            {
                ToursUtil.This.UpdateToursDatabase();
                Assert.Equal(new[] { "tours_HU_20261130000000000.xml" }, Directory.GetFiles(Application.StartupPath, "tours_*.xml").Select(Path.GetFileName));
                Routing r = GEORouting.GetRoutingData("HU", "6720", "Dom ter 1", "");
                Assert.Equal(new[] { "67C", "67", "C", "201" }, new[] { r.Depo, r.DepotNumber, r.HubSorting, r.Driver });
                // The HU file also holds SK; the SDS check of frmCreate reads the same records.
                Assert.NotNull(ToursUtil.This.GetRecord("SK", "811 01"));
                Assert.True(ToursUtil.This.IsSDSAvailable("HU", "1011"));
                Assert.False(ToursUtil.This.IsSDSAvailable("HU", "6720"));

                // The GEO source replaces the database: streets and house-number ranges route on their own.
                File.WriteAllText(Path.Combine(StandIn.BodyState, "tours_source.txt"), "1");
                ToursUtil.This.UpdateToursDatabase();
                Assert.Single(Directory.GetFiles(Application.StartupPath, "tours_*.xml"));
                Assert.Equal("10B", GEORouting.GetRoutingData("HU", "1011", "Fo utca", "12").Depo);
                Assert.Equal("102", GEORouting.GetRoutingData("HU", "1011", "Fo utca 13", "").Driver);
                Assert.Equal("10A", GEORouting.GetRoutingData("HU", "1011", "Kossuth ter 12", "").Depo);
                Assert.True(ToursUtil.This.IsDPVMandatory("HU", "6720"));

                // A change of SK alone is stored in the HU file, and a later change of HU alone keeps it there.
                string hu = Path.Combine(StandIn.BodyState, "locations_HU.json"), text = File.ReadAllText(hu);
                File.WriteAllText(Path.Combine(StandIn.BodyState, "locations_SK.json"), text.Replace("\"HU\"", "\"SK\"").Replace("1795996800000", "1796000000000"));
                ToursUtil.This.UpdateToursDatabase();
                Assert.NotNull(ToursUtil.This.GetRecord("SK", "6720"));
                File.WriteAllText(hu, text.Replace("1795996800000", "1796100000000"));
                ToursUtil.This.UpdateToursDatabase();
                Assert.Contains("SK", File.ReadAllText(Directory.GetFiles(Application.StartupPath, "tours_HU_*.xml").Single()));
            }
        }

        [Fact]
        public void ToursDatabase_IsLoadedByTheStartUpWork()
        {
            using (var s = new StandIn())
                s.Run<ToursTests>(nameof(StartBody));
        }
        public static void StartBody()
        {
            using (new TestDb("EN"))
            {
                // The program's start up to the login, which Answering cancels.
                Ui.Answering(() => Ui.Call(new My.MyApplication(), "MyApplication_Startup", null, new StartupEventArgs(new ReadOnlyCollection<string>(new string[0]))));
                // RoutingEnabled is set when the load in the background has ended.
                for (int i = 0; i < 100 && !ToursUtil.This.RoutingEnabled; i++) Thread.Sleep(100);
                Assert.True(ToursUtil.This.IsSDSAvailable("HU", "1011"));
            }
        }
    }
}
