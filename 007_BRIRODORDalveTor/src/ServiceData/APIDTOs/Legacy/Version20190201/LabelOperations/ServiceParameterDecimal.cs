/*
 * Wraps one decimal for a service parameter, such as the insurance amount that the legacy Service
 * holds in INSParameter. The value is copied unchanged in both directions.
 */
using DTOLatest = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.LabelOperations
{
    public class ServiceParameterDecimal
    {
        #region Constructors
        public ServiceParameterDecimal()
        {
        }
        #endregion Constructors

        public decimal Value { get; set; }

        public DTOLatest.ServiceParameterDecimal MapToLatest()
        {
            return new DTOLatest.ServiceParameterDecimal()
            {
                Value = this.Value
            };
        }

        public static ServiceParameterDecimal MapFromLatest(DTOLatest.ServiceParameterDecimal latestData)
        {
            // Returning null for null input lets Service.MapFromLatest call this method for each
            // decimal parameter without checking first.
            if (latestData == null)
            {
                return null;
            }

            return new ServiceParameterDecimal()
            {
                Value = latestData.Value
            };
        }
    }
}
