/*
 * Same members and values as LabelOperations.AdrItemType: EQ is 1, LQ is 2.
 */
namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.LabelOperations
{
    public enum AdrItemType
    {
        EQ = 1,
        
        LQ = 2
    }
}
