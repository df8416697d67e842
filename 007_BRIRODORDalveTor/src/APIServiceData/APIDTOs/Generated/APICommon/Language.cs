/*
 * Language codes with explicit, non-sequential numbers; an unset property holds 0, which names no
 * member.
 */
namespace BRIRODOR.DalveTor.APIServiceData.APIDTOs.Generated.APICommon
{
    public enum Language
    {
        CS = 5,
        EN = 9,
        HR = 26,
        HU = 14,
        RO = 24,
        SK = 27,
        SL = 36,
        SR = 16900,
    }
}
