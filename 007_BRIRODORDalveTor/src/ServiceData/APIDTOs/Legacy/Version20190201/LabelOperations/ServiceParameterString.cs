/*
 * Wraps one string service parameter, a type the legacy Service uses for several service codes.
 * Both mappings copy Value as it is, including null.
 */
using DTOLatest = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.LabelOperations
{
    public class ServiceParameterString
    {
        #region Constructors
        public ServiceParameterString()
        {
        }
        #endregion Constructors

        public string Value { get; set; }

        public DTOLatest.ServiceParameterString MapToLatest()
        {
            return new DTOLatest.ServiceParameterString()
            {
                Value = this.Value
            };
        }

        public static ServiceParameterString MapFromLatest(DTOLatest.ServiceParameterString latestData)
        {
            // Only a null wrapper yields null. A wrapper holding a null or empty Value is still
            // mapped to a new wrapper.
            if (latestData == null)
            {
                return null;
            }

            return new ServiceParameterString()
            {
                Value = latestData.Value
            };
        }
    }
}
