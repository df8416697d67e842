/*
 * Wraps one decimal service parameter and copies it both ways between the legacy and current
 * types; MapFromLatest returns null for a null input so an absent parameter stays absent.
 */
using LatestAPIDTOs = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20210216.LabelOperations
{
    public class ServiceParameterDecimal
    {
        public ServiceParameterDecimal()
        {
        }

        public decimal Value { get; set; }

        //Mapping

        public LatestAPIDTOs.ServiceParameterDecimal MapToLatest()
        {
            // Decimal copies keep their scale, so 1.50 stays 1.50.
            return new LatestAPIDTOs.ServiceParameterDecimal
            {
                Value = Value
            };
        }

        public static ServiceParameterDecimal MapFromLatest(LatestAPIDTOs.ServiceParameterDecimal latestData)
        {
            if (latestData == null)
                return null;

            return new ServiceParameterDecimal
            {
                Value = latestData.Value
            };
        }
    }
}
