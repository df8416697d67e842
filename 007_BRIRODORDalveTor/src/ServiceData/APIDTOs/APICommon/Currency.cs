/*
 * Currency codes numbered 1 to 8; an unset value is 0, which names none of them.
 */
namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.APICommon {
  public enum Currency {
    CZK = 1,
    EUR = 2,
    HRK = 3,
    HUF = 4,
    RON = 5,
    PLN = 6,
    GBP = 7,
    RSD = 8
  };
}
