using LatestAPIDTOs = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20210216.LabelOperations
{
    /// <summary>
    /// Address as sent by clients of the 20210216 API; the country and house number stay plain
    /// strings.
    /// </summary>
    public class Address
    {
        public Address()
        {
        }

        /// <summary>
        /// COM: Località.
        /// </summary>
        public string City { get; set; }

        /// <summary>
        /// OPZIONALE: Indirizzo email del referente da contattare.
        /// </summary>
        public string ContactEmail { get; set; }

        /// <summary>
        /// OPZIONALE: Nome del referente da contattare.
        /// </summary>
        public string ContactName { get; set; }

        /// <summary>
        /// OPZIONALE: Telefono del referente da contattare.
        /// </summary>
        public string ContactPhone { get; set; }

        /// <summary>
        /// COM: Nazione codice ISO alfabetico (3 lettere).
        /// </summary>
        public string CountryIsoCode { get; set; }

        /// <summary>
        /// OPZIONALE: Numero civico. Se sconosciuto va inserita la stringa vuota.
        /// </summary>
        public string HouseNumber { get; set; }

        /// <summary>
        /// OPZIONALE: Integrazione al numero civico.
        /// </summary>
        public string HouseNumberInfo { get; set; }

        /// <summary>
        /// COM: Ragione sociale.
        /// </summary>
        public string Name { get; set; }

        /// <summary>
        /// COM: Via.
        /// </summary>
        public string Street { get; set; }

        /// <summary>
        /// COM: CAP. Se l’indirizzo è in Svezia va anteposto il prefisso numerico ‘S-’.
        /// </summary>
        public string ZipCode { get; set; }

        //Mappings

        public LatestAPIDTOs.Address MapToLatest()
        {
            // Returns a new object each time, so later edits on the result do not touch this
            // instance.
            return new LatestAPIDTOs.Address
            {
                City = City,
                ContactEmail = ContactEmail,
                ContactName = ContactName,
                ContactPhone = ContactPhone,
                CountryIsoCode = CountryIsoCode,
                HouseNumber = HouseNumber,
                HouseNumberInfo = HouseNumberInfo,
                Name = Name,
                Street = Street,
                ZipCode = ZipCode
            };
        }

        /// <summary>
        /// Builds the legacy address from the current one for responses to older clients.
        /// </summary>
        public static Address MapFromLatest(LatestAPIDTOs.Address latestData)
        {
            // A missing pickup or delivery address stays null instead of becoming an empty
            // address.
            if (latestData == null)
                return null;

            // Field list must match MapToLatest so a round trip loses nothing.
            return new Address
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
    }
}
