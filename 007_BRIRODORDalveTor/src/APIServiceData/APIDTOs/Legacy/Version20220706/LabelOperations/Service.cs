/*
 * Legacy service entry: a code plus optional typed parameter objects, each converted to and from
 * the latest service type by its own parameter class. MapToLatest relies on null-conditional calls
 * and MapFromLatest on explicit null tests to handle parameters that are absent. Parcel's
 * converters call these methods once for each entry in ServiceList.
 */
namespace BRIRODOR.DalveTor.APIServiceData.APIDTOs.Legacy.Version20220706.LabelOperations {
  public class Service {
    public Service() { }

    /// <summary>
    /// Several properties share a parameter class: AOS, CS1, FDS, FSS, SM1, SM2 and SZL all use
    /// ServiceParameterString, and INS and MMP both use ServiceParameterDecimal.
    /// </summary>
    public ServiceParameterADR ADRParameter { get; set; }
    public ServiceParameterString AOSParameter { get; set; }
    /// <summary>
    /// Code is copied in both directions, and nothing here checks which parameters a code expects,
    /// so any combination of parameters is carried over.
    /// </summary>
    public string Code { get; set; }
    public ServiceParameterString CS1Parameter { get; set; }
    public ServiceParameterDateTime DDSParameter { get; set; }
    public ServiceParameterStringDecimal DPVParameter { get; set; }
    public ServiceParameterString FDSParameter { get; set; }
    public ServiceParameterString FSSParameter { get; set; }
    public ServiceParameterDecimal INSParameter { get; set; }
    public ServiceParameterDecimal MMPParameter { get; set; }
    public ServiceParameterStringInteger PSDParameter { get; set; }
    public ServiceParameterTimeRange SDSParameter { get; set; }
    public ServiceParameterString SM1Parameter { get; set; }
    public ServiceParameterString SM2Parameter { get; set; }
    public ServiceParameterString SZLParameter { get; set; }
    public string Value { get; set; }

    /// <summary>
    /// Each parameter's own MapToLatest builds a fresh latest object, so the result shares no
    /// parameter instances with this entry; an unset parameter yields null through the ?. operator.
    /// </summary>
    public ServiceData.APIDTOs.LabelOperations.Service MapToLatest() {
      return new ServiceData.APIDTOs.LabelOperations.Service {
        ADRParameter = this.ADRParameter?.MapToLatest(),
        Code = this.Code,
        AOSParameter = this.AOSParameter?.MapToLatest(),
        CS1Parameter = this.CS1Parameter?.MapToLatest(),
        DDSParameter = this.DDSParameter?.MapToLatest(),
        DPVParameter = this.DPVParameter?.MapToLatest(),
        FDSParameter = this.FDSParameter?.MapToLatest(),
        FSSParameter = this.FSSParameter?.MapToLatest(),
        INSParameter = this.INSParameter?.MapToLatest(),
        MMPParameter = this.MMPParameter?.MapToLatest(),
        PSDParameter = this.PSDParameter?.MapToLatest(),
        SDSParameter = this.SDSParameter?.MapToLatest(),
        SM1Parameter = this.SM1Parameter?.MapToLatest(),
        SM2Parameter = this.SM2Parameter?.MapToLatest(),
        SZLParameter = this.SZLParameter?.MapToLatest()
      };
    }

    /// <summary>
    /// Each parameter is converted only when set; unset parameters stay null. Value is not copied
    /// either.
    /// </summary>
    public static Service MapFromLatest(ServiceData.APIDTOs.LabelOperations.Service latestData) {
      // The null tests are needed because each parameter class's MapFromLatest reads its argument
      // without checking it; removing one would throw for a service that lacks that parameter.
      return new Service {
        ADRParameter = latestData.ADRParameter == null ? null : ServiceParameterADR.MapFromLatest(latestData.ADRParameter),
        Code = latestData.Code,
        AOSParameter = latestData.AOSParameter == null ? null : ServiceParameterString.MapFromLatest(latestData.AOSParameter),
        CS1Parameter = latestData.CS1Parameter == null ? null : ServiceParameterString.MapFromLatest(latestData.CS1Parameter),
        DDSParameter = latestData.DDSParameter == null ? null : ServiceParameterDateTime.MapFromLatest(latestData.DDSParameter),
        DPVParameter = latestData.DPVParameter == null ? null : ServiceParameterStringDecimal.MapFromLatest(latestData.DPVParameter),
        FDSParameter = latestData.FDSParameter == null ? null : ServiceParameterString.MapFromLatest(latestData.FDSParameter),
        FSSParameter = latestData.FSSParameter == null ? null : ServiceParameterString.MapFromLatest(latestData.FSSParameter),
        INSParameter = latestData.INSParameter == null ? null : ServiceParameterDecimal.MapFromLatest(latestData.INSParameter),
        MMPParameter = latestData.MMPParameter == null ? null : ServiceParameterDecimal.MapFromLatest(latestData.MMPParameter),
        PSDParameter = latestData.PSDParameter == null ? null : ServiceParameterStringInteger.MapFromLatest(latestData.PSDParameter),
        SDSParameter = latestData.SDSParameter == null ? null : ServiceParameterTimeRange.MapFromLatest(latestData.SDSParameter),
        SM1Parameter = latestData.SM1Parameter == null ? null : ServiceParameterString.MapFromLatest(latestData.SM1Parameter),
        SM2Parameter = latestData.SM2Parameter == null ? null : ServiceParameterString.MapFromLatest(latestData.SM2Parameter),
        SZLParameter = latestData.SZLParameter == null ? null : ServiceParameterString.MapFromLatest(latestData.SZLParameter)
      };
    }
  }
}
