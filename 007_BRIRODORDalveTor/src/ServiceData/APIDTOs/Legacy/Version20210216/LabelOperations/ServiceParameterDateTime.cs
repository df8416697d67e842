/*
 * Wraps one DateTime service parameter and copies it both ways between the legacy and current
 * types; MapFromLatest returns null for a null input so an absent parameter stays absent.
 */
using System;
using LatestAPIDTOs = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20210216.LabelOperations
{
    public class ServiceParameterDateTime
    {
        public ServiceParameterDateTime()
        {
        }

        public DateTime Value { get; set; }

        public LatestAPIDTOs.ServiceParameterDateTime MapToLatest()
        {
            // The struct is copied whole, its Kind included.
            return new LatestAPIDTOs.ServiceParameterDateTime
            {
                Value = Value
            };
        }

        public static ServiceParameterDateTime MapFromLatest(LatestAPIDTOs.ServiceParameterDateTime latestData)
        {
            if (latestData == null)
                return null;

            return new ServiceParameterDateTime
            {
                Value = latestData.Value
            };
        }
    }
}
