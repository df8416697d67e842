/*
 * Converts AmountUnit between the legacy and current types with a plain explicit cast and no
 * lookup table, so the two types must line up value for value.
 */
using AHCommon = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.LabelOperations
{
    public static class AmountUnitDTOMapper
	{
		public static AHCommon.AmountUnit MapToLatest(this AmountUnit versionedValue)
			=> (AHCommon.AmountUnit)versionedValue;

		public static AmountUnit MapFromLatest(this AHCommon.AmountUnit latestValue)
			=> (AmountUnit)latestValue;
	}
}
