using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.DispatchList
{
    /// <summary>
    /// Identifies a sender's dispatch list by client number and formatted id.
    /// </summary>
    public class DispatchList
    {
        #region Constructor

        public DispatchList()
        { }

        #endregion // Constructor

        #region Public API

        /// <summary>
        /// Az adott küldő kilistájának azonosítója
        /// </summary>
        public string FormattedId { get; set; }

        /// <summary>
        /// A küldő számlaszáma
        /// </summary>
        public int ClientNumber { get; set; }

        #endregion // Public API
    }
}
