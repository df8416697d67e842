using System.Collections.Generic;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.ParcelOperations
{
    /// <summary>
    /// Result of the COD change; the error list starts empty.
    /// </summary>
    public class ModifyCODResponse
    {
        #region ctor

        public ModifyCODResponse()
        {
            ModifyCODError = new List<ErrorInfo>();
        }
        #endregion // ctor

        #region Public

        public List<ErrorInfo> ModifyCODError { get; set; }
        /// <summary>
        /// Sikeres volt? DalveTor mezőre hív s ha sikeres volt ez True lesz
        /// </summary>
        public bool Successful { get; set; }
        #endregion // Public
    }
}
