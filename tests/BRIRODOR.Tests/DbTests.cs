/*
 * Tests the program's database module and its parcel locker against a fresh database. Most facts
 * pass their body's name to AppFolder.InProgram, and each body wraps its work in a TestDb that is
 * disposed when the body ends. The range helper seeds pnrange so that GetParcelNrs has numbers to
 * hand out. Bodies then read results back through the program's own calls and through Cell,
 * imported statically from TestDb, which gives a single value.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using Xunit;
using static BRIRODOR.Tests.TestDb;

namespace BRIRODOR.Tests
{
    /// <summary>
    /// The local database through the program's own modules, each body in a process started from the
    /// program folder, on a fresh database that only it uses.
    /// </summary>
    public class DbTests
    {
        /// <summary>
        /// Seeds one range for client 360000001 with partner number 210000009. nextnr starts at
        /// from, so the first number handed out is from itself. The insert must report exactly one
        /// affected row.
        /// </summary>
        static void range(long from, long to, int export = 0) =>
            Assert.Equal(1, mdlMain.ExecOnDB($"INSERT INTO pnrange (clientnr, iclientnr, fromnr, tonr, nextnr, export) VALUES ('360000001', '210000009', {from}, {to}, {from}, {export})", false));

        [Fact] public void ParcelNumbers_ComeFromTheClientsRangeAndAreFreedAgain() => AppFolder.InProgram<DbTests>(nameof(ParcelNumbersBody));
        public static void ParcelNumbersBody()
        {
            using (new TestDb())
            {
                // The range 1000000000 to 1000000002 holds three numbers, so taking two leaves
                // only 1000000002 and the next request for two cannot be met.
                range(1000000000, 1000000002);
                // Both countries are HU and the fourth argument is 0, so numbers come in order
                // from nextnr, and each one gets its own row in parcels.
                string[] nrs = mdlMain.GetParcelNrs("360000001", "HU", "HU", 0, 2, false);
                Assert.Equal(new[] { Pnr(1000000000), Pnr(1000000001) }, nrs);
                Assert.Equal("2", Cell("SELECT COUNT(*) FROM parcels WHERE clientnr='360000001'"));

                // Too few numbers left: none is kept. No export range: none at all.
                Assert.Null(mdlMain.GetParcelNrs("360000001", "HU", "HU", 0, 2, false));
                // nextnr did not move after the refused request, so a request that fails reserves
                // nothing.
                Assert.Equal("1000000002", Cell("SELECT nextnr FROM pnrange"));
                // The only range so far was seeded with export 0, so even a single number for SK
                // is refused.
                Assert.Null(mdlMain.GetParcelNrs("360000001", "HU", "SK", 0, 1, false));

                // COD to the country of the range's partner number stores that number.
                range(2000000000, 2000000009, 1);
                // This request goes to SK with 10 as the fourth argument and is served from the
                // new export range. Its parcel row must carry that range's iclientnr.
                string cod = mdlMain.GetParcelNrs("360000001", "HU", "SK", 10, 1, false)[0];
                Assert.Equal("210000009", Cell($"SELECT iclientnr FROM parcels WHERE parcelnr='{cod}'"));
            }
        }

        [Fact] public void SqlErrors_AreLoggedAndReturned_AndTextValuesKeepTheirQuotes() => AppFolder.InProgram<DbTests>(nameof(SqlBody));
        public static void SqlBody()
        {
            using (var db = new TestDb())
            {
                // The table name includes the database name, so this statement is unique to this
                // run and can be told apart from earlier runs' lines in errors.log.
                string bad = "UPDATE nosuch_" + db.Name + " SET x=1";
                Assert.Null(mdlMain.GetDBData("SELECT nosuchcolumn FROM parcels", false));
                Assert.Equal(-1, mdlMain.ExecOnDB(bad, false));
                // The body runs in the program's process, so BaseDirectory is the program folder,
                // which is where errors.log is written.
                Assert.Contains(File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "errors.log")), l => l.Contains(bad));
                Assert.ThrowsAny<Exception>(() => mdlMain.ExecOnDB(bad, false, true));

                // The text holds a quote and backslashes. Cut to 15 characters it becomes "O'Neil
                // \ C:\dir", which drops the trailing backslash and must be stored unchanged. An
                // empty string is stored as NULL.
                string text = @"O'Neil \ C:\dir\";
                Assert.Equal(1, mdlMain.ExecOnDB("INSERT INTO parcels (parcelnr, info, codref) VALUES ('1', " + mdlMain.PrepareCharField(text, 15) + ", " + mdlMain.PrepareCharField("") + ")", false));
                DataRow r = mdlMain.GetDBData("SELECT info, codref FROM parcels", false).Rows[0];
                Assert.Equal(text.Substring(0, 15), r["info"]);
                Assert.Equal(DBNull.Value, r["codref"]);

                // A connection handed in stays open unless the caller asks to close it.
                var con = mdlMain.OpenDB();
                // ExecOnDB is given the open connection and leaves it open. GetDBData closes it
                // unless its fourth argument is false.
                Assert.Equal(1, mdlMain.ExecOnDB("UPDATE parcels SET info='x'", false, false, con));
                Assert.NotNull(mdlMain.GetDBData("SELECT 1", false, con, false));
                Assert.Equal(ConnectionState.Open, con.State);
                Assert.NotNull(mdlMain.GetDBData("SELECT 1", false, con));
                Assert.Equal(ConnectionState.Closed, con.State);
            }
        }

        /// <summary>
        /// Runs in the test process without a database, because the conversion between country
        /// codes and client-number prefixes needs none.
        /// </summary>
        [Fact]
        public void ClientNumbers_NameTheirCountryByTheirFirstTwoDigits()
        {
            Assert.Equal("HU", mdlMain.CnrToCtrCode("360000001"));
            // This is a round trip: the SK prefix plus seven digits must map back to SK. An
            // unknown prefix and null both give an empty string.
            Assert.Equal("SK", mdlMain.CnrToCtrCode(mdlMain.CtrCodeToCNr("SK") + "0000001"));
            Assert.Equal("", mdlMain.CnrToCtrCode("100000001"));
            Assert.Equal("", mdlMain.CnrToCtrCode(null));
        }

        [Fact] public void ShopReturn_CopiesTheParcelWithSenderAndConsigneeSwapped() => AppFolder.InProgram<DbTests>(nameof(ShopReturnBody));
        public static void ShopReturnBody()
        {
            using (new TestDb())
            {
                range(1000000000, 1000000009);
                string nr = mdlMain.GetParcelNrs("360000001", "HU", "HU", 0, 1, false)[0];
                mdlMain.ExecOnDB($"UPDATE parcels SET firstpnr='{nr}', from_name='Shop', from_country='HU-Hungary', to_name='Buyer', to_city='Gyor', to_country='HU-Hungary', cod=12, email='b@example.hu' WHERE parcelnr='{nr}'", false);
                mdlMain.ExecOnDB($"INSERT INTO services (parcelnr, serviceid, info) VALUES ('{nr}', 1, '12')", false);

                List<string> copies = null;
                // With true, duplicateParcel puts the new numbers into copies. The copy swaps the
                // two addresses, points firstpnr at itself, keeps the client, clears COD and
                // e-mail, and gets no service rows.
                Assert.True(mdlMain.duplicateParcel(new List<string> { nr }, true, ref copies));
                DataRow r = mdlMain.GetDBData($"SELECT * FROM parcels WHERE parcelnr='{copies.Single()}'", false).Rows[0];
                Assert.Equal(new object[] { "Buyer", "Gyor", "Shop", copies[0], "360000001", 0m, DBNull.Value },
                             new[] { r["from_name"], r["from_city"], r["to_name"], r["firstpnr"], r["clientnr"], r["cod"], r["email"] });
                Assert.Equal("0", Cell($"SELECT COUNT(*) FROM services WHERE parcelnr='{copies[0]}'"));

                // The sender's house number "12" turns up as the integer to_housenumber of the
                // copy, and the consignee's empty one becomes NULL. The weight "2,5" is read as
                // 2.5.
                var p = new mdlDataStructures.ParcelData
                {
                    ClientNr = "360000001", Content = "Shoes", Weight = "2,5",
                    from_addr = new mdlDataStructures.ClientData { Name = "Shop", Country = "HU-Hungary", HouseNumber = "12" },
                    to_addr = new mdlDataStructures.ClientData { Name = "Buyer", Country = "HU-Hungary", HouseNumber = "" },
                };
                // copies is passed by ref again and holds only the new copy afterwards, so Single
                // finds it.
                Assert.True(mdlMain.duplicateParcelDataForShopReturn(new List<mdlDataStructures.ParcelData> { p }, ref copies));
                r = mdlMain.GetDBData($"SELECT * FROM parcels WHERE parcelnr='{copies.Single()}'", false).Rows[0];
                Assert.Equal(new object[] { "Buyer", DBNull.Value, "Shop", 12, 2.5m, copies[0] },
                             new[] { r["from_name"], r["from_housenumber"], r["to_name"], r["to_housenumber"], r["weight"], r["firstpnr"] });
            }
        }

        [Fact] public void ParcelLocker_LocksByProgramSoAnotherProgramsLockHolds() => AppFolder.InProgram<DbTests>(nameof(LockerBody));
        public static void LockerBody()
        {
            using (new TestDb())
            {
                // Another owner already holds parcel 2 before this process locks anything.
                mdlMain.ExecOnDB("INSERT INTO locks (pclid, owner) VALUES ('2', 'otherpc:1')", false);
                // Locking a parcel this process already holds succeeds again.
                Assert.True(ParcelLocker.LockPclid("1"));
                Assert.True(ParcelLocker.LockPclid("1"));
                Assert.True(ParcelLocker.LockPclid("3"));
                // The other owner's lock refuses parcel 2, and UsedParcels then lists it followed
                // by a space.
                Assert.False(ParcelLocker.LockPclid("2"));
                Assert.Equal("2 ", ParcelLocker.UsedParcels.ToString());

                // Unlocking parcel 2 leaves the other owner's row in place. UnlockAll then removes
                // only this process's remaining lock, on parcel 1.
                ParcelLocker.Unlock("3");
                ParcelLocker.Unlock("2");
                Assert.Equal("1,2", Cell("SELECT GROUP_CONCAT(pclid ORDER BY pclid) FROM locks"));
                ParcelLocker.UnlockAll();
                Assert.Equal("2", Cell("SELECT GROUP_CONCAT(pclid) FROM locks"));
            }
        }

        [Fact] public void GetMsg_FallsBackToEnglishThenToTheId() => AppFolder.InProgram<DbTests>(nameof(GetMsgBody));
        public static void GetMsgBody()
        {
            // With "XX" given to TestDb, GetMsg must return the English text, and an unknown id
            // comes back unchanged.
            using (new TestDb("XX"))
            {
                Assert.NotEqual("", Lang.This.GetMsg("en", "ErrorTitle"));
                Assert.Equal(Lang.This.GetMsg("en", "ErrorTitle"), mdlMain.GetMsg("ErrorTitle"));
                Assert.Equal("NoSuchMessageId", mdlMain.GetMsg("NoSuchMessageId"));
            }
        }
    }
}
