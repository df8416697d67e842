/*
 * Converts the amount unit between legacy and current enums by numeric cast, so matching members
 * must share the same numbers.
 */
using LatestAPIDTOs = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20210216.LabelOperations
{
    public static class AmountUnitDTOMapper
    {
        public static LatestAPIDTOs.AmountUnit MapToLatest(AmountUnit versionedValue)
        {
            // A number with no matching member is kept, not rejected.
            return (LatestAPIDTOs.AmountUnit) versionedValue;
        }

        public static AmountUnit MapFromLatest(LatestAPIDTOs.AmountUnit latestValue)
        {
            return (AmountUnit) latestValue;
        }
    }
}
