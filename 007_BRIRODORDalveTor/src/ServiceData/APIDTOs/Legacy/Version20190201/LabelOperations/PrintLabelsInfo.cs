/*
 * Legacy print-labels entry built from the latest PrintLabelsInfo. It holds the ParcelInfo id and
 * client reference plus the parcel number.
 */
using DTOLatest = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.LabelOperations
{
    public class PrintLabelsInfo : DTOLatest.ParcelInfo
    {
        #region Constructors
        public PrintLabelsInfo()
        {
        }
        #endregion Constructors

        public long ParcelNumber { get; set; }

        public static PrintLabelsInfo MapFromLatest(DTOLatest.PrintLabelsInfo latestData)
        {
            // Null input gives null output, so a null element in a source list becomes a null
            // element in the mapped list instead of stopping the mapping.
            if (latestData == null)
            {
                return null;
            }

            return new PrintLabelsInfo()
            {
                ClientReference = latestData.ClientReference,
                ParcelId = latestData.ParcelId,
                ParcelNumber = latestData.ParcelNumber
            };
        }
    }
}
