using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.ParcelOperations
{
    /// <summary>
    /// Request changing the cash-on-delivery amount of a parcel identified by id or number.
    /// </summary>
    public class ModifyCODRequest : APIRequestBase
    {
        #region Constructor

        public ModifyCODRequest()
        { }
        #endregion // Constructor

        #region Public
        /// <summary>
        /// The new COD amount.
        /// </summary>
        public decimal CODAmount { get; set; }

        /// <summary>
        /// Ez annyira validate-ben lesz ellenőrizve Call-nál nem szükséges feltételezni létezését
        /// </summary>
        public int? ParcelId { get; set; }
        /// <summary>
        /// Ez annyira validate-ben lesz ellenőrizve Call-nál nem szükséges feltételezni létezését
        /// </summary>
        public long? ParcelNumber { get; set; }

        #endregion // Public
    }
}
