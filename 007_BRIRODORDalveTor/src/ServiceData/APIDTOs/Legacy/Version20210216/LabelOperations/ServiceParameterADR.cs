/*
 * Holds the ADR parameter of a service in legacy form and converts it both ways, passing the two
 * enums through their cast-based mappers and copying the three counts unchanged. Service calls
 * MapToLatest only on a non-null parameter, while MapFromLatest handles null itself.
 */
using LatestAPIDTOs = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20210216.LabelOperations
{
    public class ServiceParameterADR
    {
        public ServiceParameterADR()
        {
        }

        /// <summary>
        /// Item type
        /// </summary>
        public AdrItemType AdrItemType { get; set; }

        /// <summary>
        /// Amount unit
        /// </summary>
        public AmountUnit AmountUnit { get; set; }

        /// <summary>
        /// Inner packaging numbag
        /// </summary>
        public int InnerCount { get; set; }

        /// <summary>
        /// Pack size
        /// </summary>
        public int PackSize { get; set; }

        /// <summary>
        /// UN number
        /// </summary>
        public int UnNumber { get; set; }

        //Mapping

        public LatestAPIDTOs.ServiceParameterADR MapToLatest()
        {
            // Enum values keep their numbers; InnerCount, PackSize and UnNumber are copied with no
            // range checks.
            return new LatestAPIDTOs.ServiceParameterADR
            {
                AdrItemType = AdrItemTypeDTOMapper.MapToLatest(this.AdrItemType),
                AmountUnit = AmountUnitDTOMapper.MapToLatest(this.AmountUnit),
                InnerCount = InnerCount,
                PackSize = PackSize,
                UnNumber = UnNumber
            };
        }

        public static ServiceParameterADR MapFromLatest(LatestAPIDTOs.ServiceParameterADR latestData)
        {
            // Returning null lets Service.MapFromLatest pass every parameter slot straight in,
            // whether or not the current service set it.
            if (latestData == null)
                return null;

            return new ServiceParameterADR
            {
                AdrItemType = AdrItemTypeDTOMapper.MapFromLatest(latestData.AdrItemType),
                AmountUnit = AmountUnitDTOMapper.MapFromLatest(latestData.AmountUnit),
                InnerCount = latestData.InnerCount,
                PackSize = latestData.PackSize,
                UnNumber = latestData.UnNumber
            };
        }
    }
}
