/*
 * Plain holder for a parcel's content text, numeric package type, whole-number dimensions and
 * decimal weight; it has no logic of its own.
 */
namespace BRIRODOR.DalveTor.APIServiceData.APIDTOs.Custom.LabelOperations {
  public class ParcelProperties {
    public ParcelProperties() { }

    public string Content { get; set; }
    public int PackageType { get; set; }
    public int Height { get; set; }
    public int Length { get; set; }
    public int Width { get; set; }
    public decimal Weight { get; set; }
  }
}
