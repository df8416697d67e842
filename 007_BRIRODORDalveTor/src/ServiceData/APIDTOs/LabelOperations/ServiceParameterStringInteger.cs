/*
 * Holds a string and an optional integer, so the integer can stay unset while the string is given;
 * Service uses it for PSDParameter.
 */
namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations
{
    public class ServiceParameterStringInteger
    {
        #region ctor

        public ServiceParameterStringInteger()
        { }
        #endregion ctor

        #region Public api

        public int? IntegerValue { get; set; }
        public string StringValue { get; set; }

        #endregion // Public api
    }
}
