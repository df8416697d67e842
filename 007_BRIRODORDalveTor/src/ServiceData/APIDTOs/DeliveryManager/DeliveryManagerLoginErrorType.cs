namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.DeliveryManager
{
    /// <summary>
    /// Values are set by hand and listed out of order (InvalidPIN is 2, TooManyRequests is 3).
    /// </summary>
    public enum DeliveryManagerLoginErrorType
    {
        /// <summary>
        /// Parcel not found
        /// </summary>
        ParcelNotFound = 1,

        /// <summary>
        /// Number of try is exceeded
        /// </summary>
        TooManyRequests = 3,

        /// <summary>
        /// Invalid PIN
        /// </summary>
        InvalidPIN = 2,

        /// <summary>
        /// The parcel is delivered
        /// </summary>
        Delivered = 4,

        /// <summary>
        /// The parcel is refused by recipient (no return)
        /// </summary>
        RefusedByReceipent = 5,

        /// <summary>
        /// The parcel is directed back to shipper
        /// </summary>
        BackToShipper = 6,

        /// <summary>
        /// System redirected the parcel to customer service. Cannot be managed by the transport service provider, only by customer service.
        /// </summary>
        BackInOrderToCustService = 7,

        /// <summary>
        /// Parcel moved to pick-up point, for pick up there
        /// </summary>
        ToDeliveryPoint = 8,

        /// <summary>
        /// Delivery has already started
        /// </summary>
        Late = 9,

        /// <summary>
        /// Cannot change the parcel since it will be delivered before 7:00 AM. The parcel can be changed after 7:00 AM.
        /// </summary>
        Early = 10,

        /// <summary>
        /// Cash on card payment has been added to the parcel, therefore the parcel cannot be changed.
        /// </summary>
        HaveCOD = 11,

        /// <summary>
        /// Parcel services currently does not allow making the requested change on this parcel.
        /// </summary>
        ServicesDeny = 12
    }
}
