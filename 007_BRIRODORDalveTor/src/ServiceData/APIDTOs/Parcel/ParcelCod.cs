using BRIRODOR.DalveTor.ServiceData.APIDTOs.APICommon;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Parcel
{
    /// <summary>
    /// Cash-on-delivery amount together with its currency.
    /// </summary>
    public class ParcelCod
    {
        public ParcelCod()
        {
        }

        /// <summary>
        /// OPCIONAL: Importo CONTRASSEGNO. Numero a due decimali.
        /// </summary>
        public decimal Amount { get; set; }

        /// <summary>
        /// COM: Valuta del CONTRASSEGNO in codice ISO alfabetico (3 lettere)
        /// </summary>
        public Currency Currency { get; set; }
    }
}
