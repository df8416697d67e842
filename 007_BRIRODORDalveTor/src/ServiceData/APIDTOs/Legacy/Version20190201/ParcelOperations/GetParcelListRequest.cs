/*
 * Carries a parcel-list query in a legacy request shape and turns it into the current request type
 * through MapToLatest, copying the inherited credentials and client numbers along with the four
 * optional date bounds.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using System;
using System.Linq;
using LatestAPIDTOs = BRIRODOR.DalveTor.ServiceData.APIDTOs.ParcelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.ParcelOperations
{
    public class GetParcelListRequest : APIRequestBase
    {
        public GetParcelListRequest()
        {
        }

        public DateTime? PickupDateFrom { get; set; }

        public DateTime? PickupDateTo { get; set; }

        public DateTime? PrintDateFrom { get; set; }

        public DateTime? PrintDateTo { get; set; }
        
        public LatestAPIDTOs.GetParcelListRequest MapToLatest()
        {
            var latest = new LatestAPIDTOs.GetParcelListRequest();

            // ToList makes a fresh list, so the result does not share this request's list; a null
            // list stays null.
            latest.ClientNumberList = this.ClientNumberList?.ToList();
            latest.PickupDateFrom = PickupDateFrom;
            latest.PickupDateTo = PickupDateTo;
            latest.PrintDateFrom = PrintDateFrom;
            latest.PrintDateTo = PrintDateTo;
            latest.Password = Password;
            latest.Username = Username;

            return latest;
        }
    }
}
