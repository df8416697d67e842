using LatestAPIDTOs = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20210216.LabelOperations
{
    /// <summary>
    /// Label print data for one parcel, returned to legacy clients.
    /// </summary>
    public class PrintDataInfo
    {
        public PrintDataInfo()
        {
        }

        /// <summary>
        /// COM: Carattere random da stampare sul modulo di spedizione da comunicare all’autista in caso di ritiro.
        /// </summary>
        public string B2CChar { get; set; }

        /// <summary>
        /// COM: Riferimento cliente (C_FAC).
        /// Dati che riguardano l’utilizzatore del ritiro (download webservice).
        /// </summary>
        public string ClientReference { get; set; }

        /// <summary>
        /// COM: Codice del Depot da stampare sul modulo di spedizione da comunicare all’autista in caso di ritiro.
        /// </summary>
        public string Depot { get; set; }

        /// <summary>
        /// COM: Stringa a 3 cifre del Depot alfabetico da stampare sul modulo di spedizione da comunicare all’autista in caso di ritiro.
        /// </summary>
        public string DepotNumber { get; set; }

        /// <summary>
        /// COM: Codice autista da stampare sul modulo di spedizione (prefisso + numero di sped. di ritiro).
        /// </summary>
        public string Driver { get; set; }

        /// <summary>
        /// Dati che riguardano il collo.
        /// </summary>
        public Parcel Parcel { get; set; }

        /// <summary>
        /// COM: Id della spedizione generato da BRIRODOR; questo valore va stampato sulle etichette in codice QR ed in Datamatrix.
        /// </summary>
        public int ParcelId { get; set; }

        /// <summary>
        /// COM: Numero di spedizione: 9 cifre nel caso di depositi alfabetici, 8 cifre nel caso di depositi numerici.
        /// </summary>
        public long ParcelNumber { get; set; }

        /// <summary>
        /// COM: Numero di spedizione con il suo check digit.
        /// </summary>
        public long ParcelNumberWithCheckdigit { get; set; }

        /// <summary>
        /// COM: Stringa da linea di smistamento.
        /// </summary>
        public string Sort { get; set; }

        //Mapping

        public LatestAPIDTOs.PrintDataInfo MapToLatest()
        {
            return new LatestAPIDTOs.PrintDataInfo
            {
                B2CChar = B2CChar,
                ClientReference = ClientReference,
                Depot = Depot,
                DepotNumber = DepotNumber,
                Driver = Driver,
                Parcel = Parcel?.MapToLatest(),
                ParcelId = ParcelId,
                ParcelNumber = ParcelNumber,
                ParcelNumberWithCheckdigit = ParcelNumberWithCheckdigit,
                Sort = Sort
            };
        }

        /// <summary>
        /// latestData must not be null; the Parcel inside it may be.
        /// </summary>
        public static PrintDataInfo MapFromLatest(LatestAPIDTOs.PrintDataInfo latestData)
        {
            return new PrintDataInfo
            {
                B2CChar = latestData.B2CChar,
                ClientReference = latestData.ClientReference,
                Depot = latestData.Depot,
                DepotNumber = latestData.DepotNumber,
                Driver = latestData.Driver,
                Parcel = latestData.Parcel != null ? Parcel.MapFromLatest(latestData.Parcel) : null,
                ParcelId = latestData.ParcelId,
                ParcelNumber = latestData.ParcelNumber,
                ParcelNumberWithCheckdigit = latestData.ParcelNumberWithCheckdigit,
                Sort = latestData.Sort
            };
        }
    }
}
