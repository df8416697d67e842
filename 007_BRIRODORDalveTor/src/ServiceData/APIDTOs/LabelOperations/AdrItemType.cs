/*
 * Two item kinds, EQ and LQ, stored as 1 and 2.
 */
namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations
{
    public enum AdrItemType
    {
        EQ = 1,
        
        LQ = 2
    }
}
