using BRIRODOR.DalveTor.APIServiceData.APIDTOs.Custom.LabelOperations;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;
using System;
using System.Collections.Generic;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations
{
    /// <summary>
    /// Parcel in the current API, with addresses, services and cash on delivery (C.O.D.) data.
    /// </summary>
    public class Parcel
    {
        #region Constructors
        /// <summary>
        /// Count defaults to 1, so a parcel without breakdown gets one label when Count is not
        /// sent. The lists start empty instead of null.
        /// </summary>
        public Parcel()
        {
            Count = 1;
            ServiceList = new List<Service>();
            ParcelPropertyList = new List<ParcelProperties>();
        }
        #endregion Constructors

        /// <summary>
        /// Optional. If ParcelNumber is null, it is generated on PrepareLabels.
        /// If the value is not null, it must be a valid parcel number on the server side. 
        /// </summary>
        public long? ParcelNumber { get; set; }

        /// <summary>
        /// Client that sends the parcel.
        /// </summary>
        public int ClientNumber { get; set; }

        /// <summary>
        /// Reference chosen by the client and returned with parcel infos and print data.
        /// </summary>
        public string ClientReference { get; set; }

        /// <summary>
        /// C.O.D. amount in the selected currency.
        /// </summary>
        public decimal? CODAmount { get; set; }

        /// <summary>
        /// Uses 3 letter ISO String codes. Permitted values are EUR, DKK and HUF.
        /// </summary>
        public string CODCurrency { get; set; }

        /// <summary>
        /// Parameter of the C.O.D. service. C.O.D. reference is allowed to contain 35 characters.
        /// The validation of C.O.D. reference is server parametrizable.
        /// C.O.D. references can be stored in a C.O.D. DB at BRIRODOR with which it is available for
        /// End Customers for check.
        /// </summary>
        public string CODReference { get; set; }

        /// <summary>
        /// Parameter of the DExpress service. The content name appears on the label when printed.
        /// </summary>
        public string Content { get; set; }

        /// <summary>
        /// Optional. If the ContentInternal is not null, it overwrites Content's value on the label.
        /// It is used only by the subsidiaries.
        /// </summary>
        public string ContentInternal { get; set; }

        /// <summary>
        /// Value of the content.
        /// </summary>
        public decimal? ContentValue { get; set; }

        /// <summary>
        /// Number of neccessary labels for parcels with parcel breakdown. Default value is 1.
        /// </summary>
        public int Count { get; set; }

        /// <summary>
        /// Recipient address. If null or not defined, webservice does not use delivery address.
        /// </summary>
        public Address DeliveryAddress { get; set; }

        /// <summary>
        /// Sender address. If null or not defined, webservice does not use pickup address.
        /// </summary>
        public Address PickupAddress { get; set; }

        /// <summary>
		/// Optional. If not be null, PickupAddress's Optional fields contain Address value.
		/// </summary>
		public DateTime? PickupDate { get; set; }

        /// <summary>
        /// Services of the parcel. Currently a parcel can have only one service.
        /// </summary>
        public List<Service> ServiceList { get; set; }

        /// <summary>
        /// Pickup method can be selected on prepare labels. 
        /// Yuu can choose form drop off or cross border.
        /// This parameter is required.
        /// If the component starts wit BRIRODOR: it will be drop off.
        /// </summary>
        public BRIRODOR.DalveTor.APIServiceData.APIDTOs.LabelOperations.PickupType? PickupType { get; set; }

        /// <summary>
        /// Optional. If drop off point is specified, the PickupPoint sets the point.
        /// If the address is a BRIRODOR Drop off Point, this field should contain its ID. 
        /// </summary>
        public int? PickupPoint { get; set; }

        /// <summary>
        /// Only for specific carrier and country.
        /// Unique Id of the parcel sender (depends of pickup country)
        /// </summary>
        public string SenderIdentityCardNumber { get; set; }

        /// <summary>
        /// User defined values to use in the future.
        /// </summary>
        public List<ParcelProperties> ParcelPropertyList { get; set; }
    }
}
