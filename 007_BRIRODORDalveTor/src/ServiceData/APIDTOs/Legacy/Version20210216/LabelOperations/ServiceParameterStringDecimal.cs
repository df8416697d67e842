/*
 * Wraps a service parameter made of a decimal and a string, copying both fields each way between
 * the legacy and current types.
 */
using LatestAPIDTOs = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20210216.LabelOperations
{
    public class ServiceParameterStringDecimal
    {
        public ServiceParameterStringDecimal()
        {
        }

        /// <summary>
        /// DecimalValue is not nullable, so an unset one travels as 0.
        /// </summary>
        public decimal DecimalValue { get; set; }

        public string StringValue { get; set; }

        //Mapping

        public LatestAPIDTOs.ServiceParameterStringDecimal MapToLatest()
        {
            return new LatestAPIDTOs.ServiceParameterStringDecimal
            {
                DecimalValue = DecimalValue,
                StringValue = StringValue
            };
        }

        public static ServiceParameterStringDecimal MapFromLatest(
            LatestAPIDTOs.ServiceParameterStringDecimal latestData)
        {
            // Null in gives null out, so Service.MapFromLatest can hand over a parameter the
            // current service left unset.
            if (latestData == null)
                return null;

            return new ServiceParameterStringDecimal
            {
                DecimalValue = latestData.DecimalValue,
                StringValue = latestData.StringValue
            };
        }
    }
}
