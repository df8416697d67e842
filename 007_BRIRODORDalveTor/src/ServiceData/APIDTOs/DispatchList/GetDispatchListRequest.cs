using System;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.DispatchList
{
    /// <summary>
    /// Request listing dispatch lists of a client, optionally within a print-date window.
    /// </summary>
    public class GetDispatchListRequest : APIRequestBase
    {
        #region Constructor

        public GetDispatchListRequest()
        {}

        #endregion // Constructor

        #region Public API

        /// <summary>
        /// A C2C küldő számlaszáma
        /// De ha Customer Admin, akkor lehet 0, és akkor visszakapja az összes olyat, 
        /// amit ő tud lekérdezni a Frontend-en a Customer Admin alá rendelt C2C küldőkre vonatkozóan.
        /// </summary>
        public int ClientNumber { get; set; }
        /// <summary>
        /// A lekérdezési címkenyomtatási periódus kezdő dátuma
        /// </summary>
        public DateTime? DateFrom { get; set; }
        /// <summary>
        /// A lekérdezési címkenyomtatási periódus záró dátuma
        /// </summary>
        public DateTime? DateTo { get; set; }

        #endregion // Public API
    }
}
