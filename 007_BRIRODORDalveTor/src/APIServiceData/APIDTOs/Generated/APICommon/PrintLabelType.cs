/*
 * Label print layouts, declared out of numeric order, so only the explicit numbers matter.
 */
namespace BRIRODOR.DalveTor.APIServiceData.APIDTOs.Generated.APICommon
{
    public enum PrintLabelType
    {
        A4_2x2 = 3,
        A4_4x1 = 4,
        Connect = 1,
        Thermo = 2,
    }
}
