/*
 * Converts the ADR item type between legacy and current enums by numeric cast, so matching members
 * must share the same numbers.
 */
using LatestAPIDTOs = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20210216.LabelOperations
{
    public static class AdrItemTypeDTOMapper
    {
        public static LatestAPIDTOs.AdrItemType MapToLatest(AdrItemType versionedValue)
        {
            // A number with no matching member passes through unchecked.
            return (LatestAPIDTOs.AdrItemType) versionedValue;
        }

        public static AdrItemType MapFromLatest(LatestAPIDTOs.AdrItemType latestValue)
        {
            return (AdrItemType) latestValue;
        }
    }
}
