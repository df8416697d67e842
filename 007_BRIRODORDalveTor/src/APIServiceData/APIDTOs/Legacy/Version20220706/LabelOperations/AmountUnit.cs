/*
 * Amount units with explicit numbers 1 to 9, listed out of numeric order; 0 is unnamed.
 */
namespace BRIRODOR.DalveTor.APIServiceData.APIDTOs.Legacy.Version20220706.LabelOperations {
  public enum AmountUnit {
    block = 6,
    g = 2,
    kg = 1,
    l = 3,
    mg = 8,
    ml = 4,
    pcs = 5,
    roll = 7,
    sheet = 9
  }
}
