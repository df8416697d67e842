/*
 * Extends ParcelInfo with a long ParcelNumber that hides the inherited member of that name; code
 * that holds the object as a ParcelInfo still reaches the hidden member.
 */
namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations
{
    public class PrintLabelsInfo : ParcelInfo
    {
        #region ctor

        public PrintLabelsInfo()
        { }
        #endregion ctor

        #region Public api

        public new long ParcelNumber { get; set; }

        #endregion // Public api
    }
}
