/*
 * Legacy per-parcel print data that converts field by field to and from the latest PrintDataInfo.
 * Scalar fields are copied as they are. Only the nested Parcel goes through the legacy Parcel's
 * own mapping, and a null Parcel stays null in both directions.
 */
using DTOLatest = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.LabelOperations
{
    public class PrintDataInfo
    {
        #region Constructors
        public PrintDataInfo()
        {
        }
        #endregion Constructors

        public string B2CChar { get; set; }

        public string ClientReference { get; set; }

        public string Depot { get; set; }

        public string DepotNumber { get; set; }

        public string Driver { get; set; }

        public Parcel Parcel { get; set; }

        public int ParcelId { get; set; }

        public long ParcelNumber { get; set; }

        public long ParcelNumberWithCheckdigit { get; set; }

        public string Sort { get; set; }

        /// <summary>
        /// The Parcel mapping uses ?., so a missing parcel maps to null. Every other value is
        /// copied unchanged, including both ParcelNumber and ParcelNumberWithCheckdigit, so the two
        /// numbers are never recomputed from each other here.
        /// </summary>
        public DTOLatest.PrintDataInfo MapToLatest()
        {
            return new DTOLatest.PrintDataInfo()
            {
                B2CChar = this.B2CChar,
                ClientReference = this.ClientReference,
                Depot = this.Depot,
                DepotNumber = this.DepotNumber,
                Driver = this.Driver,
                Parcel = this.Parcel?.MapToLatest(),
                ParcelId = this.ParcelId,
                ParcelNumber = this.ParcelNumber,
                ParcelNumberWithCheckdigit = this.ParcelNumberWithCheckdigit,
                Sort = this.Sort
            };
        }

        /// <summary>
        /// latestData must not be null, because its members are read without a check. This differs
        /// from PrintLabelsInfo.MapFromLatest, which returns null for null input. The nested Parcel
        /// is checked explicitly before it is mapped.
        /// </summary>
        public static PrintDataInfo MapFromLatest(DTOLatest.PrintDataInfo latestData)
        {
            return new PrintDataInfo()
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
