/*
 * Legacy print-data request that converts itself to the latest request type. MapToLatest copies
 * each list into a new one with ToList and converts every legacy Parcel through its own
 * MapToLatest. Credentials and client numbers inherited from APIRequestBase pass straight through.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using System.Collections.Generic;
using System.Linq;

namespace BRIRODOR.DalveTor.APIServiceData.APIDTOs.Legacy.Version20220706.LabelOperations {
  public class GetPrintDataRequest : APIRequestBase {
    public GetPrintDataRequest() {
      this.ParcelIdList = new List<int>();
      this.ParcelList = new List<Parcel>();
    }

    public List<int> ParcelIdList { get; set; }
    public List<Parcel> ParcelList { get; set; }

    /// <summary>
    /// A null list stays null, but a null element inside ParcelList throws when the lambda calls
    /// MapToLatest on it.
    /// </summary>
    public ServiceData.APIDTOs.LabelOperations.GetPrintDataRequest MapToLatest() {
      return new ServiceData.APIDTOs.LabelOperations.GetPrintDataRequest {
        ClientNumberList = this.ClientNumberList?.ToList(),
        ParcelIdList = this.ParcelIdList?.ToList(),
        ParcelList = this.ParcelList?.Select((it) => it.MapToLatest()).ToList(),
        Password = this.Password,
        Username = this.Username,
      };
    }
  }
}
