/*
 * Legacy ADR parameter: two enums and three integers, converted to and from the latest type. The
 * enums go through AdrItemTypeDTOMapper and AmountUnitDTOMapper in matching directions.
 * InnerCount, PackSize and UnNumber are copied unchanged.
 */
namespace BRIRODOR.DalveTor.APIServiceData.APIDTOs.Legacy.Version20220706.LabelOperations {
  public class ServiceParameterADR {
    public ServiceParameterADR() { }
    public AdrItemType AdrItemType { get; set; }
    public AmountUnit AmountUnit { get; set; }
    public int InnerCount { get; set; }
    public int PackSize { get; set; }
    public int UnNumber { get; set; }


    public ServiceData.APIDTOs.LabelOperations.ServiceParameterADR MapToLatest() {
      return new ServiceData.APIDTOs.LabelOperations.ServiceParameterADR {
        AdrItemType = AdrItemTypeDTOMapper.MapToLatest(this.AdrItemType),
        AmountUnit = AmountUnitDTOMapper.MapToLatest(this.AmountUnit),
        InnerCount = InnerCount,
        PackSize = PackSize,
        UnNumber = UnNumber,
      };
    }

    /// <summary>
    /// latestData must be non-null, since its members are read directly; Service.MapFromLatest
    /// tests ADRParameter for null before calling.
    /// </summary>
    public static ServiceParameterADR MapFromLatest(ServiceData.APIDTOs.LabelOperations.ServiceParameterADR latestData) {
      return new ServiceParameterADR {
        AdrItemType = AdrItemTypeDTOMapper.MapFromLatest(latestData.AdrItemType),
        AmountUnit = AmountUnitDTOMapper.MapFromLatest(latestData.AmountUnit),
        InnerCount = latestData.InnerCount,
        PackSize = latestData.PackSize,
        UnNumber = latestData.UnNumber,
      };
    }
  }
}
