namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Common
{
    /// <summary>
    /// Base response holding a single error code and description.
    /// </summary>
    public class ResponseBase
    {
        public ResponseBase()
        {
        }

        /// <summary>
        /// Hibakód, ami alapján meghívható lesz a GetGenericServiceError metódus.
        /// </summary>
        public int ErrorCode { get; set; }

        public string ErrorDescription { get; set; }
    }
}
