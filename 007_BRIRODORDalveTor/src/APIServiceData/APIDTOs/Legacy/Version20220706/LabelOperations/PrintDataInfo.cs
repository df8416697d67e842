/*
 * Legacy per-parcel print data (depot, driver, sort and parcel identifiers) with conversions to
 * and from the latest type. Both directions copy the scalar fields one to one and hand the nested
 * Parcel to Parcel's converters. A missing Parcel is kept as null.
 */
namespace BRIRODOR.DalveTor.APIServiceData.APIDTOs.Legacy.Version20220706.LabelOperations {
  public class PrintDataInfo {
    public PrintDataInfo() { }

    public string B2CChar { get; set; }
    public string ClientReference { get; set; }
    public string Depot { get; set; }
    public string DepotNumber { get; set; }
    public string Driver { get; set; }
    public Parcel Parcel { get; set; }
    public int ParcelId { get; set; }
    public long ParcelNumber { get; set; }
    /// <summary>
    /// Kept separate from ParcelNumber; both are copied as given, and nothing here derives one from
    /// the other.
    /// </summary>
    public long ParcelNumberWithCheckdigit { get; set; }
    public string Sort { get; set; }

    public ServiceData.APIDTOs.LabelOperations.PrintDataInfo MapToLatest() {
      return new ServiceData.APIDTOs.LabelOperations.PrintDataInfo {
        B2CChar = this.B2CChar,
        ClientReference = this.ClientReference,
        Depot = this.Depot,
        DepotNumber = this.DepotNumber,
        Driver = this.Driver,
        Parcel = this.Parcel?.MapToLatest(),
        ParcelId = this.ParcelId,
        ParcelNumber = this.ParcelNumber,
        ParcelNumberWithCheckdigit = this.ParcelNumberWithCheckdigit,
        Sort = this.Sort
      };
    }

    /// <summary>
    /// The explicit null test is needed because Parcel.MapFromLatest reads its argument directly.
    /// latestData itself is not checked, so a null element passed in by
    /// GetPrintDataResponse.MapFromLatest would throw.
    /// </summary>
    public static PrintDataInfo MapFromLatest(ServiceData.APIDTOs.LabelOperations.PrintDataInfo latestData) {
      return new PrintDataInfo {
        B2CChar = latestData.B2CChar,
        ClientReference = latestData.ClientReference,
        Depot = latestData.Depot,
        DepotNumber = latestData.DepotNumber,
        Driver = latestData.Driver,
        Parcel = latestData.Parcel != null ? Parcel.MapFromLatest(latestData.Parcel) : null,
        ParcelId = latestData.ParcelId,
        ParcelNumber = latestData.ParcelNumber,
        ParcelNumberWithCheckdigit = latestData.ParcelNumberWithCheckdigit,
        Sort = latestData.Sort
      };
    }
  }
}
