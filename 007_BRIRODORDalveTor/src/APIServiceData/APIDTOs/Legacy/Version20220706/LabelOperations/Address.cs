/*
 * Holds the legacy shape of a label address and converts it to and from the current
 * LabelOperations Address in the ServiceData namespace. Both directions copy the same ten string
 * fields by name, with no trimming, validation or defaulting, so a null field stays null and a
 * value round-trips unchanged. A field added to either version must be added to both object
 * initializers, or that direction drops it without any error.
 */
namespace BRIRODOR.DalveTor.APIServiceData.APIDTOs.Legacy.Version20220706.LabelOperations
{
    public class Address
    {
        #region Ctor

        public Address()
        { }
        #endregion

        #region Public API

        /// <remarks>Városnév</remarks>
        public string City { get; set; }
        /// <remarks>Kapcsolattartó e-mail címe</remarks>
        public string ContactEmail { get; set; }
        /// <remarks>Kapcsolattartó neve</remarks>
        public string ContactName { get; set; }
        /// <remarks>Kapcsolattartó telefonszáma</remarks>
        public string ContactPhone { get; set; }
        /// <remarks>Ország ISO kód</remarks>
        public string CountryIsoCode { get; set; }
        /// <remarks>Ház szám</remarks>
        public string HouseNumber { get; set; }
        /// <summary>
        /// Ez lehet pl emelet
        /// </summary>
        public string HouseNumberInfo { get; set; }
        /// <remarks>Header mező</remarks>
        public string Name { get; set; }
        /// <summary>
        /// Utca 
        /// </summary>
        /// <remarks>Utca / Közterület neve</remarks>
        public string Street { get; set; }
        /// <summary>
        /// Irányítószám
        /// </summary>
        /// <remarks>Irányítószám</remarks>
        public string ZipCode { get; set; }

        /// <summary>
        /// Builds a new current-version instance from this one, so changing the result later does
        /// not touch this object.
        /// </summary>
        public BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations.Address MapToLatest()
        {
            return new DalveTor.ServiceData.APIDTOs.LabelOperations.Address()
            {
                City = this.City,
                ContactEmail = this.ContactEmail,
                ContactName = this.ContactName,
                ContactPhone = this.ContactPhone,
                CountryIsoCode = this.CountryIsoCode,
                HouseNumber = this.HouseNumber,
                HouseNumberInfo = this.HouseNumberInfo,
                Name = this.Name,
                Street = this.Street,
                ZipCode = this.ZipCode
            };
        }

        /// <summary>
        /// Reverse of MapToLatest; latestData must not be null, because reading its first member
        /// would throw NullReferenceException.
        /// </summary>
        public static Address MapFromLatest(BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations.Address latestData)
        {
            return new Address()
            {
                City = latestData.City,
                ContactEmail = latestData.ContactEmail,
                ContactName = latestData.ContactName,
                ContactPhone = latestData.ContactPhone,
                CountryIsoCode = latestData.CountryIsoCode,
                HouseNumber = latestData.HouseNumber,
                HouseNumberInfo = latestData.HouseNumberInfo,
                Name = latestData.Name,
                Street = latestData.Street,
                ZipCode = latestData.ZipCode
            };
        }

        #endregion // Public API
    }
}
