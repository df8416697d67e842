/*
 * Carries a print-data request in a legacy shape and converts it, parcels included, into the
 * current request type through MapToLatest.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using System.Collections.Generic;
using System.Linq;
using LatestAPIDTOs = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20210216.LabelOperations
{
    public class GetPrintDataRequest : APIRequestBase
    {
        public GetPrintDataRequest()
        {
            // New requests start with empty lists rather than null.
            ParcelIdList = new List<int>();
            ParcelList = new List<Parcel>();
        }

        public List<int> ParcelIdList { get; set; }

        public List<Parcel> ParcelList { get; set; }

        //Mapping

        public LatestAPIDTOs.GetPrintDataRequest MapToLatest()
        {
            var latest = new LatestAPIDTOs.GetPrintDataRequest();

            latest.ClientNumberList = this.ClientNumberList?.ToList();
            latest.ParcelIdList = ParcelIdList?.ToList();
            // Each parcel must be non-null with a DeliveryAddress set, since Parcel.MapToLatest
            // calls that address's mapper without a null check.
            latest.ParcelList = ParcelList?.Select(it => it.MapToLatest()).ToList();
            latest.Password = Password;
            latest.Username = Username;

            return latest;
        }
    }
}
