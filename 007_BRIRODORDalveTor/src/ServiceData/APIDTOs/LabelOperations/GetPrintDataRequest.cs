/*
 * Asks for print data, naming parcels either by id in ParcelIdList or as full Parcel objects in
 * ParcelList. Both lists start empty, and this class does not require that only one of them is
 * filled.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using System.Collections.Generic;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations
{
    public class GetPrintDataRequest : APIRequestBase
    {
        #region Constructors
        public GetPrintDataRequest()
        {
            ParcelIdList = new List<int>();
            ParcelList = new List<Parcel>();
        }
        #endregion Constructors

        public List<int> ParcelIdList { get; set; }

        public List<Parcel> ParcelList { get; set; }
    }
}
