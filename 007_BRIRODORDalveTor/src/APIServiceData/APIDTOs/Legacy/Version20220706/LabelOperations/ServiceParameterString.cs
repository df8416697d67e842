/*
 * Legacy wrapper around one string, copied by reference both ways, so a null Value stays null.
 * MapFromLatest needs a non-null argument, which Service.MapFromLatest ensures.
 */
namespace BRIRODOR.DalveTor.APIServiceData.APIDTOs.Legacy.Version20220706.LabelOperations {
  public class ServiceParameterString {
    public ServiceParameterString() { }
    public string Value { get; set; }

    public ServiceData.APIDTOs.LabelOperations.ServiceParameterString MapToLatest() {
      return new ServiceData.APIDTOs.LabelOperations.ServiceParameterString {
        Value = this.Value
      };
    }

    public static ServiceParameterString MapFromLatest(ServiceData.APIDTOs.LabelOperations.ServiceParameterString latestData) {
      return new ServiceParameterString {
        Value = latestData.Value,
      };
    }
  }
}
