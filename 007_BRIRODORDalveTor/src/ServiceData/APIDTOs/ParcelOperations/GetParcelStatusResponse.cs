/*
 * Status answer for one parcel: client reference, delivery country and zip code, weight, the POD
 * bytes and the list of ParcelStatus entries, together with any errors. The constructor starts
 * both lists empty, POD stays null unless it is set, and Weight is a nullable double, so null
 * marks an unknown weight as distinct from zero.
 */
using System.Collections.Generic;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.ParcelOperations
{
    public class GetParcelStatusResponse
    {
        #region Constructor

        public GetParcelStatusResponse()
        {
            GetParcelStatusErrors = new List<ErrorInfo>();
            ParcelStatusList = new List<ParcelStatus>();
        }

        #endregion // Constructor

        #region Public

        public string ClientReference { get; set; }
        public string DeliveryCountryCode { get; set; }
        public string DeliveryZipCode { get; set; }
        public List<ErrorInfo> GetParcelStatusErrors { get; set; }
        /// <summary>
        /// csak az aktuális szülő Csomagokra vonatkoztatható
        /// </summary>
        public long ParcelNumber { get; set; }
        public List<ParcelStatus> ParcelStatusList { get; set; }
        public byte[] POD { get; set; }
        public double? Weight { get; set; }

        #endregion // Public
    }
}
