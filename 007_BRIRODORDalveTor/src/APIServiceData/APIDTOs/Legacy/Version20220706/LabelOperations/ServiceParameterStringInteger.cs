/*
 * Legacy pair of a string and a nullable integer, copied field by field in both directions. Unlike
 * ServiceParameterStringDecimal, the number is nullable, so a missing IntegerValue stays null
 * instead of becoming 0. MapFromLatest needs a non-null argument, which Service.MapFromLatest
 * checks for PSDParameter.
 */
namespace BRIRODOR.DalveTor.APIServiceData.APIDTOs.Legacy.Version20220706.LabelOperations {
  public class ServiceParameterStringInteger {
    public ServiceParameterStringInteger() { }
    public int? IntegerValue { get; set; }
    public string StringValue { get; set; }

    public ServiceData.APIDTOs.LabelOperations.ServiceParameterStringInteger MapToLatest() {
      return new ServiceData.APIDTOs.LabelOperations.ServiceParameterStringInteger {
        IntegerValue = this.IntegerValue,
        StringValue = this.StringValue,
      };
    }

    public static ServiceParameterStringInteger MapFromLatest(ServiceData.APIDTOs.LabelOperations.ServiceParameterStringInteger latestData) {
      return new ServiceParameterStringInteger {
        IntegerValue = latestData.IntegerValue,
        StringValue = latestData.StringValue,
      };
    }
  }
}
