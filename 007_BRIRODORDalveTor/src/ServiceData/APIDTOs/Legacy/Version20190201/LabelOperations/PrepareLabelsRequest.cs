/*
 * Legacy request for preparing labels, which converts itself into the latest PrepareLabelsRequest.
 * MapToLatest copies the credentials and client numbers inherited from APIRequestBase and converts
 * each legacy Parcel through that Parcel's own MapToLatest.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using System.Collections.Generic;
using System.Linq;
using DTOLatest = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.LabelOperations
{
    public class PrepareLabelsRequest : APIRequestBase
    {
        #region Constructors
        public PrepareLabelsRequest()
        {
            ParcelList = new List<Parcel>();
        }
        #endregion Constructors

        public List<Parcel> ParcelList { get; set; }

        /// <summary>
        /// A null ParcelList or ClientNumberList stays null rather than becoming empty. A non-null
        /// one is copied by ToList, so the latest request gets its own list object.
        /// </summary>
        public DTOLatest.PrepareLabelsRequest MapToLatest()
        {
            return new DTOLatest.PrepareLabelsRequest()
            {
                ClientNumberList = ClientNumberList?.ToList(),
                ParcelList = ParcelList?.Select(it => it.MapToLatest()).ToList(),
                Password = Password,
                Username = Username
            };
        }
    }
}
