using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.ParcelOperations
{
    /// <summary>
    /// Request for the COD proof-of-delivery document of a parcel.
    /// </summary>
    public class GetCodPodRequest : APIRequestBase
    {
        #region ctor

        public GetCodPodRequest()
        {}

        #endregion //ctor

        #region Public API

        /// <summary>
        /// A csomag másfél tizenhárom karakteres vonalkódja.
        /// </summary>
        public long ParcelNumber { get; set; }

        /// <summary>
        /// Csomagot fogadó ország ISO nyelvi kódja
        /// </summary>
        public string CountryCode { get; set; }

        /// <summary>
        /// Csomagot kézbesítő ország irányítószáma
        /// </summary>
        public string ZipCode { get; set; }

        /// <summary>
        /// A címzett feladott Token-je
        /// </summary>
        public string Token { get; set; }

        #endregion //Public API
    }
}
