/*
 * Holds a string and a decimal together; Service uses this holder for DPVParameter.
 */
namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations
{
    public class ServiceParameterStringDecimal
    {
        #region ctor

        public ServiceParameterStringDecimal()
        { }
        #endregion ctor

        #region Public api

        public decimal DecimalValue { get; set; }
        public string StringValue { get; set; }

        #endregion // Public api
    }
}
