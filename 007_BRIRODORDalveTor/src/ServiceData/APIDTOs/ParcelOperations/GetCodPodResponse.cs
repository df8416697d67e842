using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.ParcelOperations
{
    /// <summary>
    /// COD proof-of-delivery document; error code and description come from ResponseBase.
    /// </summary>
    public class GetCodPodResponse : ResponseBase
    {
        #region ctor

        public GetCodPodResponse()
        { }

        #endregion //ctor

        /// <summary>
        /// A COD-POD adatok pdf formátumban a rendszerben elmentve
        /// </summary>
        public byte[] FileData{ get; set; }
    }
}
