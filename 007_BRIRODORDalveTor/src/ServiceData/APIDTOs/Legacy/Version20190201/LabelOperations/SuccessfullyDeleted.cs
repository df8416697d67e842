/*
 * Legacy record of one deleted parcel and its sub-parcel ids, built from the latest
 * SuccessfullyDeleted.
 */
using System.Collections.Generic;
using System.Linq;
using DTOLatest = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.LabelOperations
{
    public class SuccessfullyDeleted
    {
        #region Constructors
        public SuccessfullyDeleted()
        {
            SubParcelIdList = new List<int>();
        }
        #endregion Constructors

        public int ParcelId { get; set; }

        public List<int> SubParcelIdList { get; set; }
        
        /// <summary>
        /// latestData and its SubParcelIdList must both be non-null here. ToList gives the legacy
        /// object its own copy of the ids.
        /// </summary>
        public static SuccessfullyDeleted MapFromLatest(DTOLatest.SuccessfullyDeleted latestData)
        {
            return new SuccessfullyDeleted()
            {
                ParcelId = latestData.ParcelId,
                SubParcelIdList = latestData.SubParcelIdList.ToList()
            };
        }
    }
}
