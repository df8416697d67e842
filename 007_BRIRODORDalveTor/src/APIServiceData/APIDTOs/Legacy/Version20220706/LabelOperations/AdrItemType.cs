/*
 * Two ADR item kinds, numbered 1 and 2; an unset value is 0.
 */
namespace BRIRODOR.DalveTor.APIServiceData.APIDTOs.Legacy.Version20220706.LabelOperations {
  public enum AdrItemType {
    EQ = 1,
    LQ = 2
  }
}
