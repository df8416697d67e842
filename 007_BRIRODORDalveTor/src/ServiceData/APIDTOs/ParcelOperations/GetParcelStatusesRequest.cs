/*
 * Asks for the statuses of one parcel by its number, with a language code and a ReturnPOD flag, on
 * top of the inherited credentials.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.ParcelOperations
{
    public class GetParcelStatusesRequest : APIRequestBase
    {
        #region Constructor

        public GetParcelStatusesRequest()
        { }

        #endregion // Constructor

        #region Public API

        public string LanguageIsoCode { get; set; }
        public long ParcelNumber { get; set; }
        public bool ReturnPOD { get; set; }

        #endregion // Public API
    }
}
