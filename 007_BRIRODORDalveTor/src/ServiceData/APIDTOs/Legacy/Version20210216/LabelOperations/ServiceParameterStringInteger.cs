/*
 * Wraps a service parameter made of an optional integer and a string, copying both each way
 * between the legacy and current types.
 */
using LatestAPIDTOs = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20210216.LabelOperations
{
    public class ServiceParameterStringInteger
    {
        public ServiceParameterStringInteger()
        {
        }

        /// <summary>
        /// IntegerValue is nullable, so a missing number stays null instead of becoming 0.
        /// </summary>
        public int? IntegerValue { get; set; }

        public string StringValue { get; set; }

        public LatestAPIDTOs.ServiceParameterStringInteger MapToLatest()
        {
            return new LatestAPIDTOs.ServiceParameterStringInteger
            {
                IntegerValue = IntegerValue,
                StringValue = StringValue
            };
        }

        public static ServiceParameterStringInteger MapFromLatest(
            LatestAPIDTOs.ServiceParameterStringInteger latestData)
        {
            // A null parameter maps to null rather than to an empty wrapper.
            if (latestData == null)
                return null;

            return new ServiceParameterStringInteger
            {
                IntegerValue = latestData.IntegerValue,
                StringValue = latestData.StringValue
            };
        }
    }
}
