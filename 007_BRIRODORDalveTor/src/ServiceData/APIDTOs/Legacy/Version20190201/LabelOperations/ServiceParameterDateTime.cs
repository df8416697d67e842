/*
 * Wraps one DateTime value for a service parameter and copies it unchanged to and from the latest
 * ServiceParameterDateTime. The value is a struct, so its Kind is copied along with it.
 */
using System;
using DTOLatest = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.LabelOperations
{
    public class ServiceParameterDateTime
    {
        #region Constructors
        public ServiceParameterDateTime()
        {
        }
        #endregion Constructors

        public DateTime Value { get; set; }

        public DTOLatest.ServiceParameterDateTime MapToLatest()
        {
            return new DTOLatest.ServiceParameterDateTime()
            {
                Value = this.Value
            };
        }

        public static ServiceParameterDateTime MapFromLatest(DTOLatest.ServiceParameterDateTime latestData)
        {
            // Null maps to null, so a parameter that is absent on the latest side stays absent
            // here.
            if (latestData == null)
            {
                return null;
            }

            return new ServiceParameterDateTime()
            {
                Value = latestData.Value
            };
        }
    }
}
