using BRIRODOR.DalveTor.ServiceData.APIDTOs.APICommon;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Location
{
    /// <summary>
    /// Current-format address; the country is a typed key and the house number is numeric.
    /// </summary>
    public class Address
    {
        public Address()
        {
        }

        /// <summary>
        /// COM: Localita.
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
        public CountryKey CountryId { get; set; }

        /// <summary>
        /// OPZIONALE: Numero civico.
        /// </summary>
        public int? HouseNumber { get; set; }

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
    }
}
