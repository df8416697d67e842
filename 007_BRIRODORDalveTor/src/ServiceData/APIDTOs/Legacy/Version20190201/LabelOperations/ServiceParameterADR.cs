/*
 * Legacy ADR parameter for a service, mapped to and from the latest ServiceParameterADR.
 * InnerCount, PackSize and UnNumber are copied directly. The two enumeration-typed values are
 * translated in each direction by AdrItemTypeDTOMapper and AmountUnitDTOMapper.
 */
using DTOLatest = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.LabelOperations
{
    public class ServiceParameterADR
    {
        #region Constructors
        public ServiceParameterADR()
        {
        }
        #endregion Constructors

        public AdrItemType AdrItemType { get; set; }

        public AmountUnit AmountUnit { get; set; }

        public int InnerCount { get; set; }

        public int PackSize { get; set; }

        public int UnNumber { get; set; }

        /// <summary>
        /// Unlike MapFromLatest, this instance method has no null case. The legacy Service calls it
        /// through ?., which skips a missing parameter.
        /// </summary>
        public DTOLatest.ServiceParameterADR MapToLatest()
        {
            return new DTOLatest.ServiceParameterADR()
            {
                AdrItemType = AdrItemTypeDTOMapper.MapToLatest(this.AdrItemType),
                AmountUnit = AmountUnitDTOMapper.MapToLatest(this.AmountUnit),
                InnerCount = InnerCount,
                PackSize = PackSize,
                UnNumber = UnNumber,
            };
        }

        public static ServiceParameterADR MapFromLatest(DTOLatest.ServiceParameterADR latestData)
        {
            // A null latest parameter yields null, so a service without an ADR parameter keeps it
            // unset when mapped back.
            if (latestData == null)
            {
                return null;
            }

            return new ServiceParameterADR()
            {
                AdrItemType = AdrItemTypeDTOMapper.MapFromLatest(latestData.AdrItemType),
                AmountUnit = AmountUnitDTOMapper.MapFromLatest(latestData.AmountUnit),
                InnerCount = latestData.InnerCount,
                PackSize = latestData.PackSize,
                UnNumber = latestData.UnNumber,
            };
        }
    }
}
