/*
 * Holds a TimeFrom and TimeTo pair for a service parameter and copies both values unchanged to and
 * from the latest ServiceParameterTimeRange.
 */
using System;
using DTOLatest = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.LabelOperations
{
    public class ServiceParameterTimeRange
    {
        #region Constructors
        public ServiceParameterTimeRange()
        {
        }
        #endregion Constructors

        /// <summary>
        /// Nothing here ties the two ends together, so a TimeFrom later than TimeTo passes through
        /// mapping untouched.
        /// </summary>
        public DateTime TimeFrom { get; set; }

        public DateTime TimeTo { get; set; }

        public DTOLatest.ServiceParameterTimeRange MapToLatest()
        {
            return new DTOLatest.ServiceParameterTimeRange()
            {
                TimeFrom = this.TimeFrom,
                TimeTo = this.TimeTo
            };
        }

        public static ServiceParameterTimeRange MapFromLatest(DTOLatest.ServiceParameterTimeRange latestData)
        {
            // Null maps to null, so a service without this parameter keeps it unset after mapping.
            if (latestData == null)
            {
                return null;
            }

            return new ServiceParameterTimeRange()
            {
                TimeFrom = latestData.TimeFrom,
                TimeTo = latestData.TimeTo
            };
        }
    }
}
