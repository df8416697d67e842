/*
 * Wraps one string service parameter and copies it both ways between the legacy and current types;
 * MapFromLatest returns null for a null input so an absent parameter stays absent.
 */
using LatestAPIDTOs = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20210216.LabelOperations
{
    public class ServiceParameterString
    {
        public ServiceParameterString()
        {
        }

        public string Value { get; set; }

        //Mapping

        public LatestAPIDTOs.ServiceParameterString MapToLatest()
        {
            // The string reference is shared; empty and null values pass unchanged.
            return new LatestAPIDTOs.ServiceParameterString
            {
                Value = Value
            };
        }

        public static ServiceParameterString MapFromLatest(LatestAPIDTOs.ServiceParameterString latestData)
        {
            if (latestData == null)
                return null;

            return new ServiceParameterString
            {
                Value = latestData.Value
            };
        }
    }
}
