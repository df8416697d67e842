/*
 * Carries a parcel-status query in a legacy request shape and copies it field by field into the
 * current request type through MapToLatest.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using System.Linq;
using LatestAPIDTOs = BRIRODOR.DalveTor.ServiceData.APIDTOs.ParcelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.ParcelOperations
{
    public class GetParcelStatusesRequest : APIRequestBase
    {
        public GetParcelStatusesRequest()
        {
        }

        public string LanguageIsoCode { get; set; }

        public long ParcelNumber { get; set; }

        public bool ReturnPOD { get; set; }
        
        public LatestAPIDTOs.GetParcelStatusesRequest MapToLatest()
        {
            var latest = new LatestAPIDTOs.GetParcelStatusesRequest();

            // A fresh list is built so the two requests never share one; null stays null.
            latest.ClientNumberList = this.ClientNumberList?.ToList();
            latest.LanguageIsoCode = LanguageIsoCode;
            // ParcelNumber is not nullable, so an unset value arrives as 0.
            latest.ParcelNumber = ParcelNumber;
            latest.ReturnPOD = ReturnPOD;
            latest.Password = Password;
            latest.Username = Username;

            return latest;
        }
    }
}
