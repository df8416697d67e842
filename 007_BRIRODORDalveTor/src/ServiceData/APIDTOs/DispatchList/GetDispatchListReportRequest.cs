/*
 * Asks for the report of one dispatch list, named by the same client number and formatted id that
 * DispatchList carries.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.DispatchList
{
    public class GetDispatchListReportRequest : APIRequestBase
    {
        #region Constructor

        public GetDispatchListReportRequest()
        { }

        #endregion // Constructor

        #region Public API

        public int ClientNumber { get; set; }
        public string FormattedId { get; set; }

        #endregion // Public API
    }
}
