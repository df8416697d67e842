/*
 * Legacy print-data response built from the latest response by MapFromLatest. That method copies
 * the error list and converts each PrintDataInfo element back to the legacy shape.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.Serialization;

namespace BRIRODOR.DalveTor.APIServiceData.APIDTOs.Legacy.Version20220706.LabelOperations {
  public class GetPrintDataResponse {
    public GetPrintDataResponse() {
      this.GetPrintDataErrorList = new List<ErrorInfo>();
      this.PrintDataInfoList = new List<PrintDataInfo>();
    }

    [DataMember]
    public List<ErrorInfo> GetPrintDataErrorList { get; set; }

    [DataMember]
    public List<PrintDataInfo> PrintDataInfoList { get; set; }

    /// <summary>
    /// The initializer runs after the constructor, so a null latestResponse or a null source list
    /// replaces the constructor's empty lists with null.
    /// </summary>
    public static GetPrintDataResponse MapFromLatest(ServiceData.APIDTOs.LabelOperations.GetPrintDataResponse latestResponse) {
      return new GetPrintDataResponse {
        GetPrintDataErrorList = latestResponse?.GetPrintDataErrorList?.ToList(),
        PrintDataInfoList = latestResponse?.PrintDataInfoList?.Select((it) => PrintDataInfo.MapFromLatest(it)).ToList(),
      };
    }
  }
}
