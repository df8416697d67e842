using System.Collections.Generic;
using System.Linq;
using LatestAPIDTOs = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20210216.LabelOperations
{
    /// <summary>
    /// Legacy parcel description used for label printing.
    /// </summary>
    public class Parcel
    {
        public Parcel()
        {
            // One package by default, matching the contract rule that Count is 1 when omitted.
            Count = 1;
            ServiceList = new List<Service>();
        }

        /// <summary>
        /// COM: Numero di sped. gplus® (fornito dal webservice). In caso di nuova spedizione va inserito 0.
        /// </summary>
        public long? ParcelNumber { get; set; }

        /// <summary>
        /// COM: Codice cliente
        /// </summary>
        public int ClientNumber { get; set; }

        /// <summary>
        /// OPZIONALE (COM per raggruppare i colli della stessa spedizione).
        /// </summary>
        public string ClientReference { get; set; }

        /// <summary>
        /// OPZIONALE: Importo per il contrassegno. Numero a due decimali.
        /// </summary>
        public decimal? CODAmount { get; set; }

        /// <summary>
        /// OPZIONALE: Valuta del CONTRASSEGNO in codice ISO alfabetico (3 lettere)
        /// </summary>
        public string CODCurrency { get; set; }

        /// <summary>
        /// OPZIONALE: Riferimento credito (può corrispondere al C_BALANCE), se diverso dal ClientReference (in cui è riportato il C_FAC).
        /// </summary>
        public string CODReference { get; set; }

        /// <summary>
        /// OPZIONALE: Descrizione del contenuto.
        /// </summary>
        public string Content { get; set; }

        /// <summary>
        /// COM: Numero dei colli. 1 se omesso.
        /// </summary>
        public int Count { get; set; }

        /// <summary>
        /// COM: Indirizzo di consegna.
        /// </summary>
        public Address DeliveryAddress { get; set; }

        /// <summary>
        /// OPZIONALE: Indirizzo del ritiro.
        /// </summary>
        public Address PickupAddress { get; set; }

        /// <summary>
        /// OPZIONALE: Data del ritiro.
        /// </summary>
        public System.DateTime? PickupDate { get; set; }

        /// <summary>
        /// COM: Servizi ADDIZIONALI. NON è obbligatorio, viceversa, che sia indicato un VALUE-ADDED SERVICE.
        /// Il valore impostato per la posizione 2-3 del numero di sped. deve corrispondere ad almeno uno
        /// dei servizi codificati valida per il predetto codice cliente.
        /// </summary>
        public List<Service> ServiceList { get; set; }

        //Mappings:

        public LatestAPIDTOs.Parcel MapToLatest()
        {
            return new LatestAPIDTOs.Parcel
            {
                CODAmount = CODAmount,
                DeliveryAddress = DeliveryAddress.MapToLatest(),
                PickupAddress = PickupAddress?.MapToLatest(),
                ClientNumber = ClientNumber,
                ClientReference = ClientReference,
                CODCurrency = CODCurrency,
                CODReference = CODReference,
                Content = Content,
                Count = Count,
                ParcelNumber = ParcelNumber,
                PickupDate = PickupDate,
                ServiceList = ServiceList?.Select(it => it.MapToLatest()).ToList()
            };
        }

        /// <summary>
        /// latestData must not be null; callers check before calling.
        /// </summary>
        public static Parcel MapFromLatest(LatestAPIDTOs.Parcel latestData)
        {
            return new Parcel
            {
                CODAmount = latestData.CODAmount,
                DeliveryAddress = Address.MapFromLatest(latestData.DeliveryAddress),
                PickupAddress = Address.MapFromLatest(latestData.PickupAddress),
                ClientNumber = latestData.ClientNumber,
                ClientReference = latestData.ClientReference,
                CODCurrency = latestData.CODCurrency,
                CODReference = latestData.CODReference,
                Content = latestData.Content,
                ParcelNumber = latestData.ParcelNumber,
                Count = latestData.Count,
                PickupDate = latestData.PickupDate,
                ServiceList = latestData.ServiceList?.Select(it => Service.MapFromLatest(it)).ToList()
            };
        }
    }
}
