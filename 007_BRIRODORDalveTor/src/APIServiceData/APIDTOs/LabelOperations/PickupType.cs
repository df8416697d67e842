/*
 * Two pickup modes numbered from 1; default(PickupType) is 0 and names neither.
 */
namespace BRIRODOR.DalveTor.APIServiceData.APIDTOs.LabelOperations {
  public enum PickupType {
    Address = 1,
    LabellessParcelLocker = 2
  }
}
