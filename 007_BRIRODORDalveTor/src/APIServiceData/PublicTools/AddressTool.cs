using System;
using System.Linq;
using System.Text.RegularExpressions;

namespace BRIRODOR.DalveTor.APIServiceData.PublicTools
{
    /// <summary>
    /// Splits a free-text street address into street name, house number and extra house number
    /// info.
    /// </summary>
    public sealed class AddressTool
    {
        /// <summary>
        /// Last valid value for address HouseNumber field length.
        /// </summary>
        public const int MAX_HOUSENUMBER_LENGTH = 6;

        /// <summary>
        /// Explodes given address string value and creates Address instance
        /// from exploded values.
        /// </summary>
        /// <param name="address">Address string value</param>
        /// <returns>Address instance</returns>
        /// <remarks>Creates Address instance from exploded string value</remarks>
        public static Address GetAddress(string address)
        {
            string streetName = string.Empty;
            string houseNumber = string.Empty;
            string houseNumberInfo = string.Empty;
            // Null, empty or all-space input returns an Address with all three parts empty.
            if (!string.IsNullOrEmpty(address))
            {
                // Trimmed so outer spaces do not make empty tokens at the ends.
                address = address.Trim();
                if (!string.IsNullOrEmpty(address))
                {
                    //Split the address to address array separating it by space.
                    var exploded = address.Split(' ');
                    // Inner runs of spaces still give empty tokens; they are skipped in the loop
                    // further down.
                    switch (exploded.Length)
                    {
                        // Single token: a leading digit keeps it whole as the street, otherwise it
                        // is split at its first digit.
                        case 1: //Exploded address contains only one value
                            // This instance is filled but never returned.
                            Address addressInstance = new Address();
                            addressInstance.StreetName = string.Empty;
                            addressInstance.HouseNumber = string.Empty;
                            addressInstance.HouseNumberInfo = string.Empty;
                            // Example: "Main12a" gives street "Main", number "12", info "a".
                            if (!Regex.IsMatch(exploded[0], "^\\d"))
                            {
                                //If the first item in exploded address array does not start with number.
                                //Explodes the first value.
                                Address explodedFirstAddress = ExplodeAddress((exploded[0]));
                                streetName = explodedFirstAddress.StreetName;
                                houseNumber = explodedFirstAddress.HouseNumber;
                                houseNumberInfo = explodedFirstAddress.HouseNumberInfo;
                            }
                            else
                            {
                                // A token that starts with a digit, such as "12", stays whole as
                                // the street name.
                                streetName = exploded[0];
                                houseNumber = string.Empty;
                                houseNumberInfo = string.Empty;
                            }
                            break;

                        // Two or more tokens: the first is split only when it does not start with
                        // a digit.
                        default:
                            //Exploded address contains two or more values
                            Address explodedAddress = new Address() { StreetName = string.Empty, HouseNumber = string.Empty, HouseNumberInfo = string.Empty };
                            if (!Regex.IsMatch(exploded[0], "^\\d"))
                            {
                                //If the first item in exploded address array does not start with number.
                                //Explodes the first value.
                                explodedAddress = ExplodeAddress((exploded[0]));
                            }

                            // The first token led with digits after a non-digit prefix was
                            // stripped, so the remaining tokens become the street. Example: "12/A
                            // Main St" gives number "12", info "/A", street "Main St".
                            if (string.IsNullOrEmpty(explodedAddress.StreetName) && explodedAddress.HouseNumber.Length > 0)
                            {
                                //If only the first value was exploded the first item is missing
                                //we take it as streetName.
                                //The exploded address, houseNumber and houseNumberInfo are filled with
                                //the first item's exploded values.
                                houseNumber = explodedAddress.HouseNumber;
                                houseNumberInfo = explodedAddress.HouseNumberInfo;
                                // Joins the remaining tokens with single spaces.
                                streetName = string.Join(" ", exploded.Skip(1).ToArray());
                            }
                            else
                            {
                                //From this if we want to fill exploded address instance with correct values.
                                streetName = exploded[0];
                                for (int i = 1; i < exploded.Length; i++)
                                {
                                    // Skips empty tokens made by repeated spaces.
                                    if (exploded[i].Length > 0)
                                    {
                                        // Only the first token holding a digit sets the house
                                        // number; later tokens go whole into the info.
                                        if (houseNumber.Length == 0)
                                        {
                                            //Try to explode current value.
                                            var innerAddress = ExplodeAddress(exploded[i]);
                                            // Text before the token's first digit still belongs to
                                            // the street.
                                            if (innerAddress.StreetName.Length > 0)
                                            {
                                                streetName = streetName + " " + innerAddress.StreetName;
                                            }
                                            // A longer digit run is cut at the maximum; the rest
                                            // goes into the info. Example: "1234567" gives
                                            // "123456" and info "7".
                                            if (innerAddress.HouseNumber.Length > MAX_HOUSENUMBER_LENGTH)
                                            {
                                                houseNumber = innerAddress.HouseNumber.Substring(0, MAX_HOUSENUMBER_LENGTH);
                                                houseNumberInfo = houseNumberInfo + " " + innerAddress.HouseNumber.Substring(MAX_HOUSENUMBER_LENGTH);
                                            }
                                            else
                                            {
                                                houseNumber = innerAddress.HouseNumber;
                                            }
                                            // Text after the digits, such as "a" in "12a", goes
                                            // into the info.
                                            if (innerAddress.HouseNumberInfo.Length > 0)
                                            {
                                                houseNumberInfo = houseNumberInfo + " " + innerAddress.HouseNumberInfo;
                                            }
                                        }
                                        else
                                        {
                                            //Adding current value to houseNumberInfo information
                                            houseNumberInfo = houseNumberInfo + " " + exploded[i];
                                        }
                                    }
                                }
                            }
                            break;
                    }
                }
            }

            // Applies the length cap to numbers from every branch; the overflow is put in front of
            // the existing info.
            if (houseNumber.Length > MAX_HOUSENUMBER_LENGTH)
            {
                houseNumberInfo = houseNumber.Substring(MAX_HOUSENUMBER_LENGTH) + " " + houseNumberInfo;
                houseNumber = houseNumber.Substring(0, MAX_HOUSENUMBER_LENGTH);
            }

            // Info made only of punctuation or spaces is dropped; empty info stays empty anyway.
            if (!HasAlphanumericChar(houseNumberInfo.Trim()))
            {
                houseNumberInfo = string.Empty;
            }
            // Every part is trimmed, which removes the leading spaces left by concatenation.
            return new Address() { StreetName = streetName.Trim(), HouseNumber = houseNumber.Trim(), HouseNumberInfo = houseNumberInfo.Trim() };
        }

        /// <summary>
        /// Explodes given address string value and creates Address instance
        /// from exploded values.
        /// </summary>
        /// <param name="explodableStringValue">string value which can be exploded</param>
        /// <returns>Address instance</returns>
        /// <remarks>Creates Address instance from exploded string value</remarks>
        public static Address ExplodeAddress(string explodableStringValue)
        {
            string streetName = string.Empty;
            string houseNumber = string.Empty;
            string houseNumberInfo = string.Empty;
            bool explodeOccured = false;

            //Walking on given string value, and creating Address instance with exploded values.
            for (int i = 0; i < explodableStringValue.Length; i++)
            {
                // Once the info has a character, later digits go into the info, so only the first
                // digit run becomes the number. Example: "A1b2" gives "A", "1", "b2".
                if (Char.IsNumber(explodableStringValue[i]) && houseNumberInfo.Length == 0)
                {
                    if (!explodeOccured)
                    {
                        //Sets the explode flag to first occurence of number character
                        //in string value, because we want to create explode points after
                        //the first character string
                        explodeOccured = true;
                    }
                    houseNumber = houseNumber + explodableStringValue[i].ToString();
                }
                else
                {
                    if (!explodeOccured)
                    {
                        streetName = streetName + explodableStringValue[i].ToString();
                    }
                    else
                    {
                        houseNumberInfo = houseNumberInfo + explodableStringValue[i].ToString();
                    }
                }
            }

            // Each part is empty rather than null when it has no characters; empty input gives
            // three empty parts.
            return new Address() { StreetName = streetName, HouseNumber = houseNumber, HouseNumberInfo = houseNumberInfo };
        }
        /// <summary>
        /// True when any character is a letter or digit; null or empty input returns true.
        /// </summary>
        private static bool HasAlphanumericChar(string StringValue)
        {
            if (!string.IsNullOrEmpty(StringValue))
            {
                Char[] charArray = StringValue.ToArray();
                return charArray.Any(a => Char.IsLetterOrDigit(a) && !Char.IsWhiteSpace(a));
            }
            else
            {
                return true;
            }
        }
    }
}
