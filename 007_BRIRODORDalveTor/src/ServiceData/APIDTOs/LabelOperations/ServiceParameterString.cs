/*
 * Wraps one string; Service uses this holder for several differently named parameters.
 */
namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations
{
    public class ServiceParameterString
    {
        #region ctor

        public ServiceParameterString()
        { }
        #endregion ctor

        #region Public api

        public string Value { get; set; }

        #endregion // Public api
    }
}
