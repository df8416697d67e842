/*
 * Defines string constants that name the fields of a record: a sender group prefixed FROM_ and a
 * recipient group prefixed TO_, each with name, address parts, contact, phone and email, followed
 * by unprefixed fields such as count, weight and currency.
 */
namespace BRIRODOR.ScanAndPrint
{
    /// <summary>
    /// Each constant's value is exactly its own name; because these are const, the strings are
    /// compiled into the code that uses them, so changing a value only affects code rebuilt
    /// afterwards.
    /// </summary>
    public class FieldTypes
    {
        public const string FROM_NAME = "FROM_NAME";

        #region Address
        /// <summary>
        /// The address is split into six parts: street, house number, house number info, city, zip
        /// and country.
        /// </summary>
        public const string FROM_ADDRESS = "FROM_ADDRESS";
        public const string FROM_HOUSENUMBER = "FROM_HOUSENUMBER";
        public const string FROM_HOUSENUMBERINFO = "FROM_HOUSENUMBERINFO";
        public const string FROM_CITY = "FROM_CITY";

        public const string FROM_ZIP = "FROM_ZIP";
        public const string FROM_COUNTRY = "FROM_COUNTRY";
        #endregion

        public const string FROM_CONTACT = "FROM_CONTACT";
        public const string FROM_PHONE = "FROM_PHONE";
        public const string FROM_EMAIL = "FROM_EMAIL";
        /// <summary>
        /// The TO_ fields mirror the FROM_ fields one for one, with identical suffixes.
        /// </summary>
        public const string TO_NAME = "TO_NAME";
        #region Address
        public const string TO_ADDRESS = "TO_ADDRESS";
        public const string TO_HOUSENUMBER = "TO_HOUSENUMBER";
        public const string TO_HOUSENUMBERINFO = "TO_HOUSENUMBERINFO";
        public const string TO_CITY = "TO_CITY";
        public const string TO_ZIP = "TO_ZIP";
        public const string TO_COUNTRY = "TO_COUNTRY";
        #endregion

        public const string TO_CONTACT = "TO_CONTACT";
        public const string TO_PHONE = "TO_PHONE";
        public const string TO_EMAIL = "TO_EMAIL";
        /// <summary>
        /// The constants from here on have no FROM_ or TO_ prefix.
        /// </summary>
        public const string COUNT = "COUNT";
        public const string CLIENTNR = "CLIENTNR";
        public const string WEIGHT = "WEIGHT";
        public const string COD = "COD";
        public const string COD_REF = "COD_REF";
        public const string CURR = "CURR";
        public const string CLIENT_REF = "CLIENT_REF";
        public const string INFO = "INFO";
        public const string SERVICES = "SERVICES";
        public const string DEPO = "DEPO";
        public const string SORTINGINFO = "SORTINGINFO";
        public const string B2C = "B2C";
        public const string DRIVER = "DRIVER";
    }
}
