using System;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.ParcelOperations
{
    /// <summary>
    /// Request for parcels that can be added to a dispatch list.
    /// </summary>
    public class GetParcelListToDispatchListRequest : APIRequestBase
    {
        #region Constructor

        public GetParcelListToDispatchListRequest()
        { }

        #endregion // Constructor

        #region Public API

        /// <summary>
        /// A C2C küldő számlaszáma
        /// </summary>
        public int ClientNumber { get; set; }

        /// <summary>
        /// Címkenyomtatási periódus kezdő dátuma
        /// PrintDateFrom és PrintDateTo mező párost minden esetén ki kell tölteni
        /// </summary>
        public DateTime? PrintDateFrom { get; set; }

        /// <summary>
        /// Címkenyomtatási periódus záró dátuma
        /// PrintDateFrom és PrintDateTo mező párost minden esetén ki kell tölteni
        /// </summary>
        public DateTime? PrintDateTo { get; set; }

        /// <summary>
        /// When true, asks only for parcels not yet added to a dispatch list.
        /// </summary>
        public bool OnlyNotAddedToDispatch { get; set; }

        #endregion // Public API
    }
}
