/*
 * Wraps a service parameter holding a from and a to time, copying both ends each way between the
 * legacy and current types.
 */
using System;
using LatestAPIDTOs = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20210216.LabelOperations
{
    public class ServiceParameterTimeRange
    {
        public ServiceParameterTimeRange()
        {
        }

        public DateTime TimeFrom { get; set; }

        public DateTime TimeTo { get; set; }

        public LatestAPIDTOs.ServiceParameterTimeRange MapToLatest()
        {
            // Both ends are copied as given; their order is not compared here.
            return new LatestAPIDTOs.ServiceParameterTimeRange
            {
                TimeFrom = TimeFrom,
                TimeTo = TimeTo
            };
        }

        public static ServiceParameterTimeRange MapFromLatest(LatestAPIDTOs.ServiceParameterTimeRange latestData)
        {
            // Null maps to null so an unset parameter stays unset.
            if (latestData == null)
                return null;

            return new ServiceParameterTimeRange
            {
                TimeFrom = latestData.TimeFrom,
                TimeTo = latestData.TimeTo
            };
        }
    }
}
