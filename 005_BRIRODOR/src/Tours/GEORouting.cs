/*
 * Resolves routing data (depot, depot number, driver and hub sorting) for an address from a tour
 * record looked up by country and zip code. GetRoutingData starts from the record's defaults. It
 * then overrides them with a matching street entry and, when the house number is numeric, with the
 * first matching odd, even or any house number range. When no house number is given, it asks
 * AddressTool.GetAddress to split the street text first, and each call that finds a record writes
 * the street-routing flag to mdlMain.GEORouting_Enabled. The private helpers split free-text
 * addresses into street name, a house number of up to six characters and extra house number info.
 */
using System;
using System.Linq;
using BRIRODOR.DalveTor.APIServiceData.PublicTools;
using BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.MasterData;

namespace BRIRODOR.Tours
{
    public static class GEORouting
    {
        #region structures

        /// <summary>
        /// Result of splitting an address; ExplodeAddressV2 also returns it per token, with
        /// HouseNumber holding the digit run and HouseNumberInfo what follows it.
        /// </summary>
        public class Address
        {
            /// <summary>
            /// House numbers are cut to this many characters, and GetAddress moves the excess into
            /// HouseNumberInfo.
            /// </summary>
            public const int CB_MAX_HOUSENUMBER_LENGTH = 6;
            public string StreetName { get; set; }
            public string HouseNumber { get; set; }
            public string HouseNumberInfo { get; set; }
        }

        #endregion

        #region public functions

        /// <summary>
        /// Returns null when no tour record exists for the country and zip code, otherwise a
        /// Routing object. Precedence is house number range, then street entry, then record
        /// defaults.
        /// </summary>
        public static Routing GetRoutingData(string CountryIsoCode, string ZipCode, string StreetName, string HouseNumber)
        {
            var booTours = ToursUtil.This.GetRecord(CountryIsoCode, ZipCode);
            if (booTours == null)
            {
                return null;
            }

            // The split result replaces both StreetName and HouseNumber, so a street and number
            // written together can be separated before the street match.
            if (string.IsNullOrWhiteSpace(HouseNumber))
            {
                var address = AddressTool.GetAddress(StreetName);
                StreetName = address.StreetName;
                HouseNumber = address.HouseNumber;
            }

            // For the record defaults, a blank DepotNumber falls back to the first two characters
            // of Depo and a blank HubSorting to the rest. For example, Depo "4512" gives
            // DepotNumber "45" and HubSorting "12", so Depo needs at least two characters here.
            var Routing = new Routing()
            {
                Depo = booTours.Depo,
                DepotNumber = string.IsNullOrWhiteSpace(booTours.DepotNumber) ? booTours.Depo.Substring(0, 2) : booTours.DepotNumber,
                Driver = booTours.Driver,
                HubSorting = string.IsNullOrWhiteSpace(booTours.HubSorting) ? booTours.Depo.Substring(2) : booTours.HubSorting
            };

            // Street routing applies only with a non-blank street and a record that has at least
            // one street entry; the flag is stored in mdlMain whether it is true or false.
            var GEORouting_Enabled = !string.IsNullOrWhiteSpace(StreetName) && booTours.Streets != null && booTours.Streets.Count() > 0;
            mdlMain.GEORouting_Enabled = GEORouting_Enabled;
            if (GEORouting_Enabled)
            {
                // Names are compared for equality after RemoveDiacritics on both sides, so case
                // and spacing must still match; the first matching entry wins.
                var street = booTours.Streets.Where(s => s.StreetName.RemoveDiacritics() == StreetName.RemoveDiacritics()).FirstOrDefault();
                if (street != null)
                {
                    // A street match replaces all four fields as they are, and the DepotNumber and
                    // HubSorting fallbacks from Depo are not applied again here.
                    Routing.Depo = street.Depo;
                    Routing.DepotNumber = street.DepotNumber;
                    Routing.Driver = street.Driver;
                    Routing.HubSorting = street.HubSorting;

                    var houseNumber = 0;

                    // Ranges are used only when HouseNumber parses as a whole integer; "12a"
                    // fails, which keeps the street-level values.
                    if (int.TryParse(HouseNumber, out houseNumber) && street.HouseNumberRanges != null && street.HouseNumberRanges.Count() > 0)
                    {
                        // Parity picks the range type: 15 is Odd, so an Odd or Any range with From
                        // <= 15 <= To matches, but an Even range covering 15 does not. When ranges
                        // overlap, their order decides.
                        var rangeType = houseNumber % 2 == 0 ? HouseNumberRangeType.Even : HouseNumberRangeType.Odd;
                        var range = street.HouseNumberRanges.Where(r => (r.HouseNumberRangeType == HouseNumberRangeType.Any || r.HouseNumberRangeType == rangeType) && r.From <= houseNumber && r.To >= houseNumber).FirstOrDefault();
                        if (range != null)
                        {
                            Routing.Depo = range.Depo;
                            Routing.DepotNumber = range.DepotNumber;
                            Routing.Driver = range.Driver;
                            Routing.HubSorting = range.HubSorting;
                        }
                    }
                }
            }

            return Routing;
        }

        #endregion

        #region private functions

        /// <summary>
        /// Splits a free-text address by tokenising on single spaces, and returns empty strings,
        /// never null, for null or blank input.
        /// </summary>
        private static Address GetAddress(string address)
        {
            var strStreetName = string.Empty;
            var strHouseNumber = string.Empty;
            var strHouseNumberInfo = string.Empty;

            if (!string.IsNullOrEmpty(address))
            {
                address = address.Trim();
                if (!string.IsNullOrEmpty(address))
                {
                    // Consecutive spaces produce empty tokens, which the loop below skips.
                    var addressParts = address.Split(' ');
                    if (addressParts.Length == 1)
                    {
                        var addr = ExplodeAddressV2(addressParts[0]);
                        strStreetName = addr.StreetName;
                        strHouseNumber = addr.HouseNumber;
                        strHouseNumberInfo = addr.HouseNumberInfo;
                    }
                    else if (addressParts.Length >= 2)
                    {
                        var addr = ExplodeAddressV2(addressParts[0]);
                        // A first token that starts with digits, such as "12a Main St", supplies
                        // the house number "12" and info "a", and the remaining tokens form the
                        // street.
                        if (string.IsNullOrEmpty(addr.StreetName) && addr.HouseNumber.Length > 0)
                        {
                            strHouseNumber = addr.HouseNumber;
                            strHouseNumberInfo = addr.HouseNumberInfo;
                            strStreetName = string.Join(" ", addressParts.Skip(1).ToArray());
                        }
                        else
                        {
                            // Otherwise the first token is kept whole as street text. Later tokens
                            // add to the street until one contains a digit, which supplies the
                            // number, and every token after that goes to info. For example, "Main
                            // Street 12b Floor 2" gives street "Main Street", number "12" and info
                            // "b Floor 2".
                            strStreetName = addressParts[0];
                            for (int i = 1; i < addressParts.Length; i++)
                            {
                                if (addressParts[i].Length > 0)
                                {
                                    if (strHouseNumber.Length == 0)
                                    {
                                        addr = ExplodeAddressV2(addressParts[i]);
                                        if (addr.StreetName.Length > 0)
                                        {
                                            strStreetName = strStreetName + " " + addr.StreetName;
                                        }
                                        // A digit run longer than six characters is cut, and the
                                        // excess goes to info.
                                        if (addr.HouseNumber.Length > Address.CB_MAX_HOUSENUMBER_LENGTH)
                                        {
                                            strHouseNumber = addr.HouseNumber.Substring(0, Address.CB_MAX_HOUSENUMBER_LENGTH);
                                            strHouseNumberInfo = strHouseNumberInfo + " " +
                                                                 addr.HouseNumber.Substring(6);
                                        }
                                        else
                                        {
                                            strHouseNumber = addr.HouseNumber;
                                        }
                                        if (addr.HouseNumberInfo.Length > 0)
                                        {
                                            strHouseNumberInfo = strHouseNumberInfo + " " + addr.HouseNumberInfo;
                                        }
                                    }
                                    else
                                    {
                                        strHouseNumberInfo = strHouseNumberInfo + " " + addressParts[i];
                                    }
                                }
                            }
                        }
                    }
                }
            }

            // Final cap: number "1234567" becomes "123456", with "7" placed in front of the info.
            if (strHouseNumber.Length > Address.CB_MAX_HOUSENUMBER_LENGTH)
            {
                strHouseNumberInfo = strHouseNumber.Substring(Address.CB_MAX_HOUSENUMBER_LENGTH) + " " +
                                     strHouseNumberInfo;
                strHouseNumber = strHouseNumber.Substring(0, Address.CB_MAX_HOUSENUMBER_LENGTH);
            }
            // Info made only of punctuation such as "-" or "/" is dropped. HasAlphanumericChar
            // reports true for empty input, so empty info stays empty.
            if (!HasAlphanumericChar(strHouseNumberInfo.Trim()))
            {
                strHouseNumberInfo = string.Empty;
            }

            return new Address { StreetName = strStreetName.Trim(), HouseNumber = strHouseNumber.Trim() , HouseNumberInfo = strHouseNumberInfo.Trim() };

        }

        /// <summary>
        /// Scans one token character by character. Characters before the first digit form the
        /// street name, the first digit run forms the house number, and everything after that run,
        /// later digits included, forms the info; for example, "Main12b3" gives "Main", "12" and
        /// "b3". char.IsNumber also accepts non-ASCII numeric characters.
        /// </summary>
        private static Address ExplodeAddressV2(String input)
        {
            var streetName = string.Empty;
            var streetNumber = string.Empty;
            var streetSuffix = string.Empty;

            var numberstarted = false;

            for (var i = 0; i < input.Length; i++)
            {
                if (char.IsNumber(input[i]) && streetSuffix.Length == 0)
                {
                    if (!numberstarted)
                    {
                        numberstarted = true;
                    }
                    streetNumber = streetNumber + input[i];
                }
                else
                {
                    if (!numberstarted)
                    {
                        streetName = streetName + input[i];
                    }
                    else
                    {
                        streetSuffix = streetSuffix + input[i];
                    }
                }
            }

            return new Address()
            {
                StreetName = streetName,
                HouseNumber = streetNumber,
                HouseNumberInfo = streetSuffix
            };
        }

        /// <summary>
        /// True if any character is a letter or digit, and also true for null or empty input.
        /// </summary>
        private static bool HasAlphanumericChar(string input)
        {
            if (!string.IsNullOrEmpty(input))
            {
                return input.ToArray().Any(a => Char.IsLetterOrDigit(a) && !Char.IsWhiteSpace(a));
            }
            return true;
        }

        #endregion
    }
}
