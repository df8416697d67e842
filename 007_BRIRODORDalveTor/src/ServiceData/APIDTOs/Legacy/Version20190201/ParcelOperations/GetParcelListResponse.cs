/*
 * Turns a current parcel-list response into the legacy shape by copying the error list and
 * converting each print-data entry through the legacy LabelOperations PrintDataInfo mapper.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.LabelOperations;
using System.Linq;
using LatestAPIDTOs = BRIRODOR.DalveTor.ServiceData.APIDTOs.ParcelOperations;
using System.Collections.Generic;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.ParcelOperations
{
    public class GetParcelListResponse
    {
        public GetParcelListResponse()
        {
            // A response built directly starts with empty lists, but MapFromLatest overwrites both
            // and can leave them null.
            GetParcelListErrors = new List<ErrorInfo>();
            PrintDataInfoList = new List<PrintDataInfo>();
        }

        public List<ErrorInfo> GetParcelListErrors { get; set; }

        public List<PrintDataInfo> PrintDataInfoList { get; set; }
        
        public static GetParcelListResponse MapFromLatest(LatestAPIDTOs.GetParcelListResponse latestResponse)
        {
            var versionedResponse = new GetParcelListResponse();

            versionedResponse.GetParcelListErrors = latestResponse?.GetParcelListErrors?.ToList();
            
            // Entries keep their order; a null latestResponse gives a null list.
            versionedResponse.PrintDataInfoList = latestResponse?.PrintDataInfoList
                .Select(it => Version20190201.LabelOperations.PrintDataInfo.MapFromLatest(it)).ToList();

            return versionedResponse;
        }

    }
}
