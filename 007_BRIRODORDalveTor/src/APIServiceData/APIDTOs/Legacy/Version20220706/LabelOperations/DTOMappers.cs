/*
 * Converts the AdrItemType and AmountUnit values between the legacy LabelOperations types and
 * their current counterparts. Each mapper class is static and holds no state; MapToLatest goes
 * from legacy to current, and MapFromLatest goes back.
 */
namespace BRIRODOR.DalveTor.APIServiceData.APIDTOs.Legacy.Version20220706.LabelOperations
{
    public static class AdrItemTypeDTOMapper
    {
        public static BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations.AdrItemType MapToLatest(BRIRODOR.DalveTor.APIServiceData.APIDTOs.Legacy.Version20220706.LabelOperations.AdrItemType versionedValue)
        {
            // The value crosses by cast alone, so the two types must keep matching values; nothing
            // here rejects a value that the target type does not define.
            return (BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations.AdrItemType)versionedValue;
        }

        public static BRIRODOR.DalveTor.APIServiceData.APIDTOs.Legacy.Version20220706.LabelOperations.AdrItemType MapFromLatest(BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations.AdrItemType latestValue)
        {
            return (BRIRODOR.DalveTor.APIServiceData.APIDTOs.Legacy.Version20220706.LabelOperations.AdrItemType)latestValue;
        }
    }

    public static class AmountUnitDTOMapper
    {
        public static BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations.AmountUnit MapToLatest(BRIRODOR.DalveTor.APIServiceData.APIDTOs.Legacy.Version20220706.LabelOperations.AmountUnit versionedValue)
        {
            return (BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations.AmountUnit)versionedValue;
        }

        public static BRIRODOR.DalveTor.APIServiceData.APIDTOs.Legacy.Version20220706.LabelOperations.AmountUnit MapFromLatest(BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations.AmountUnit latestValue)
        {
            return (BRIRODOR.DalveTor.APIServiceData.APIDTOs.Legacy.Version20220706.LabelOperations.AmountUnit)latestValue;
        }
    }
}
