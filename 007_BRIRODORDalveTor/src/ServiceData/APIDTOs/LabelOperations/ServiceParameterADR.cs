/*
 * Holder used by Service.ADRParameter: an AdrItemType, an AmountUnit and three integers for inner
 * count, pack size and UnNumber.
 */
namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations
{
    public class ServiceParameterADR
    {
        #region ctor

        public ServiceParameterADR()
        { }
        #endregion ctor

        #region Public api

        public AdrItemType AdrItemType { get; set; }
        public AmountUnit AmountUnit { get; set; }
        public int InnerCount { get; set; }
        public int PackSize { get; set; }
        public int UnNumber { get; set; }

        #endregion // Public api
    }
}
