/*
 * Builds the legacy print-data response from the current one, copying the errors and converting
 * each print-data entry through PrintDataInfo.MapFromLatest.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.Serialization;
using LatestAPIDTOs = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20210216.LabelOperations
{
    public class GetPrintDataResponse
    {
        public GetPrintDataResponse()
        {
            // Lists start empty here, yet MapFromLatest replaces them and sets null when the
            // current response or its list is null.
            GetPrintDataErrorList = new List<ErrorInfo>();
            PrintDataInfoList = new List<PrintDataInfo>();
        }

        [DataMember] public List<ErrorInfo> GetPrintDataErrorList { get; set; }

        [DataMember] public List<PrintDataInfo> PrintDataInfoList { get; set; }

        //Mapping

        public static GetPrintDataResponse MapFromLatest(LatestAPIDTOs.GetPrintDataResponse latestResponse)
        {
            var versionedResponse = new GetPrintDataResponse();

            versionedResponse.GetPrintDataErrorList = latestResponse?.GetPrintDataErrorList?.ToList();
            // Entries must be non-null, because PrintDataInfo.MapFromLatest reads each one without
            // a check.
            versionedResponse.PrintDataInfoList =
                latestResponse?.PrintDataInfoList?.Select(it => PrintDataInfo.MapFromLatest(it)).ToList();

            return versionedResponse;
        }
    }
}
