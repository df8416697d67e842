/*
 * Wraps one decimal so that a numeric service parameter can be left null as a whole.
 */
namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations
{
    public class ServiceParameterDecimal
    {
        #region ctor

        public ServiceParameterDecimal()
        { }
        #endregion ctor

        #region Public api

        public decimal Value { get; set; }

        #endregion // Public api
    }
}
