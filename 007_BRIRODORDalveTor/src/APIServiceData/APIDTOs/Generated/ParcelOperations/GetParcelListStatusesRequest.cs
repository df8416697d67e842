/*
 * Request naming a batch of parcel numbers, a language ISO code string and a POD flag; the
 * constructor does not create ParcelNumberList, so it stays null until assigned.
 */
using System.Collections.Generic;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.APIServiceData.APIDTOs.Generated.ParcelOperations
{
    public class GetParcelListStatusesRequest : APIRequestBase
    {
        public GetParcelListStatusesRequest()
        {
        }

        public string LanguageIsoCode { get; set; }
        public List<long> ParcelNumberList { get; set; }
        public bool ReturnPOD { get; set; }
    }
}
