/*
 * Legacy wrapper around one decimal, copied unchanged in both directions. As a non-nullable value,
 * an unset parameter reads 0, and MapFromLatest needs a non-null argument.
 */
namespace BRIRODOR.DalveTor.APIServiceData.APIDTOs.Legacy.Version20220706.LabelOperations {
  public class ServiceParameterDecimal {
    public ServiceParameterDecimal() { }
    public decimal Value { get; set; }

    public ServiceData.APIDTOs.LabelOperations.ServiceParameterDecimal MapToLatest() {
      return new ServiceData.APIDTOs.LabelOperations.ServiceParameterDecimal {
        Value = this.Value,
      };
    }

    public static ServiceParameterDecimal MapFromLatest(ServiceData.APIDTOs.LabelOperations.ServiceParameterDecimal latestData) {
      return new ServiceParameterDecimal {
        Value = latestData.Value,
      };
    }
  }
}
