/*
 * Legacy pair of a string and a non-nullable decimal, copied field by field in both directions.
 * The decimal cannot express absence, so an unset DecimalValue arrives as 0, while StringValue may
 * be null. MapFromLatest reads its argument directly and needs it non-null; Service.MapFromLatest
 * checks DPVParameter first.
 */
namespace BRIRODOR.DalveTor.APIServiceData.APIDTOs.Legacy.Version20220706.LabelOperations {
  public class ServiceParameterStringDecimal {
    public ServiceParameterStringDecimal() { }
    public decimal DecimalValue { get; set; }
    public string StringValue { get; set; }

    public ServiceData.APIDTOs.LabelOperations.ServiceParameterStringDecimal MapToLatest() {
      return new ServiceData.APIDTOs.LabelOperations.ServiceParameterStringDecimal {
        DecimalValue = this.DecimalValue,
        StringValue = this.StringValue,
      };
    }

    public static ServiceParameterStringDecimal MapFromLatest(ServiceData.APIDTOs.LabelOperations.ServiceParameterStringDecimal latestData) {
      return new ServiceParameterStringDecimal {
        DecimalValue = latestData.DecimalValue,
        StringValue = latestData.StringValue,
      };
    }
  }
}
