/*
 * Checks ServicesUtil and SMSNumber against the service and country files shipped with the
 * program: the choice of insurance service by value and its errors, COD records by country, the
 * first-parcel-only rule, zones by country pair, and SMS number parsing with its error kinds.
 */
using BRIRODOR.Services;
using Xunit;

namespace BRIRODOR.Tests
{
    /// <summary>ServicesUtil and SMSNumber over the shipped services.xml and countries.xml of the program folder.</summary>
    public class ServicesTests
    {
        [Fact] public void Insurance_PicksTheRangeOrReportsWhyNot() => AppFolder.InProgram<ServicesTests>(nameof(InsuranceBody));
        public static void InsuranceBody()
        {
            ServicesUtil.SvcErrType err;
            decimal min, max;
            var su = ServicesUtil.Instance;

            // A value of 600000 for HU with the flag false falls into the range of INS2.
            Assert.Equal("INS2", su.GetINSGLOID("HU", false, 600000, out err, out min, out max));
            Assert.Equal(ServicesUtil.SvcErrType.None, err);

            // 2000001 is one above the highest insurable value, so no service is given; the error
            // is OutOfRange, and min 0 and max 2000000 report the allowed range.
            Assert.Null(su.GetINSGLOID("HU", false, 2000001, out err, out min, out max));
            Assert.Equal(ServicesUtil.SvcErrType.OutOfRange, err);
            Assert.Equal(0m, min);
            Assert.Equal(2000000m, max);

            // DE has no insurance service, so the country code is reported as invalid.
            Assert.Null(su.GetINSGLOID("DE", true, 100, out err, out min, out max));
            Assert.Equal(ServicesUtil.SvcErrType.InvalidCtrCode, err);
        }

        [Fact] public void CODRecordAndOnlyFirstParcel_ComeFromServicesXml() => AppFolder.InProgram<ServicesTests>(nameof(CODBody));
        public static void CODBody()
        {
            var su = ServicesUtil.Instance;
            Assert.Equal("HUF", su.GetCODRecord("HU").Currency);
            // The record is found by the plain code and by the "HU-Hungary" form alike.
            Assert.Equal(500000u, su.GetCODRecord("HU-Hungary").Max);
            Assert.Null(su.GetCODRecord("DE"));
            // Service code 2 applies only to the first parcel, and code 9 does not.
            Assert.True(ServicesUtil.SvcIsOnlyToFirst(2));
            Assert.False(ServicesUtil.SvcIsOnlyToFirst(9));
        }

        [Fact] public void GetZone_ByCountryPair() => AppFolder.InProgram<ServicesTests>(nameof(ZoneBody));
        public static void ZoneBody()
        {
            Assert.Equal(ZoneType.Domestic, ServicesUtil.GetZone("HU", "HU"));
            // Argument order matters: SK to HU gives the HU_SK zone.
            Assert.Equal(ZoneType.HU_SK, ServicesUtil.GetZone("SK", "HU"));
            Assert.Equal(ZoneType.EU, ServicesUtil.GetZone("HU", "CZ"));
            Assert.Equal(ZoneType.NonEU, ServicesUtil.GetZone("HU", "RS"));
        }

        [Fact] public void SMSNumber_AcceptsAndRejects() => AppFolder.InProgram<ServicesTests>(nameof(SMSBody));
        public static void SMSBody()
        {
            SMSNumber n;
            SMSNumber.ErrType err;
            // International, 00-prefixed and domestic 06 forms, with or without spaces and dashes,
            // all normalize to +36301234567.
            foreach (string text in new[] { "+36 30 123-4567", "0036301234567", "06301234567" })
            {
                Assert.True(SMSNumber.TryParse("HU", text, out n), text);
                Assert.Equal("+36301234567", n.ToString());
                Assert.Equal("30", n.OperatorCode);
                Assert.Equal("1234567", n.Nr);
            }

            // 60 is not an HU operator code.
            Assert.False(SMSNumber.TryParse("HU", "+36 60 1234567", out n, out err));
            Assert.Equal(SMSNumber.ErrType.InvalidNumber, err);
            Assert.False(SMSNumber.TryParse("SK", "+36301234567", out n, out err));
            Assert.Equal(SMSNumber.ErrType.InvalidNumber, err);
            Assert.False(SMSNumber.TryParse("HU", " ", out n, out err));
            Assert.Equal(SMSNumber.ErrType.MissingText, err);
            // The text is longer than any allowed number, so the error is LongText rather than
            // InvalidNumber.
            Assert.False(SMSNumber.TryParse("HU", "+3630123456789012", out n, out err));
            Assert.Equal(SMSNumber.ErrType.LongText, err);
            // DE numbers are refused as a country rather than as a number.
            Assert.False(SMSNumber.TryParse("DE", "+4915112345678", out n, out err));
            Assert.Equal(SMSNumber.ErrType.InvalidCountry, err);
        }
    }
}
