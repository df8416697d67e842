/*
 * Converts AdrItemType between the legacy and current types with a plain explicit cast and no
 * lookup table, so the two types must line up value for value.
 */
using AHCommon = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.LabelOperations
{
    public static class AdrItemTypeDTOMapper
	{
		public static AHCommon.AdrItemType MapToLatest(this AdrItemType versionedValue)
			=> (AHCommon.AdrItemType)versionedValue;

		public static AdrItemType MapFromLatest(this AHCommon.AdrItemType latestValue)
			=> (AdrItemType)latestValue;
	}
}
