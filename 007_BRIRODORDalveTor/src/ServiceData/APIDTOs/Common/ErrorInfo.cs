/*
 * Describes one error in a response by tying an error code and its text to the client references
 * and parcel ids it concerns; the constructor starts both lists empty, not null.
 */
using System.Collections.Generic;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Common
{
    public class ErrorInfo
    {
        #region ctor

        public ErrorInfo()
        {
            ClientReferenceList = new List<string>();
            ParcelIdList = new List<int>();
        }

        #endregion // ctor

        #region Public API

        public List<string> ClientReferenceList { get; set; }
        /// <summary>
        /// Hibakód, ami alapján meghívható lesz a GetGenericServiceError metódus
        /// </summary>
        public int ErrorCode { get; set; }
        public string ErrorDescription { get; set; }
        public List<int> ParcelIdList { get; set; }

        #endregion // Public API
    }
}
