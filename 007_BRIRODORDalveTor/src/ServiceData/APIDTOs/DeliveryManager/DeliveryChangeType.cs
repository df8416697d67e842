namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.DeliveryManager
{
    /// <summary>
    /// Is/are the change(s) that the customer would like to request.
    /// </summary>
    public enum DeliveryChangeType
    {
        /// <summary>
        /// Request change of delivery date
        /// </summary>
        Date = 2,

        /// <summary>
        /// Request change of delivery address
        /// </summary>
        Address = 3,

        /// <summary>
        /// Request change of delivery point
        /// </summary>
        DeliveryPoint = 4,

        /// <summary>
        /// Request deliver in the evening
        /// </summary>
        EveningDelivery = 5,

        /// <summary>
        /// Request permission in the case of no one at home
        /// </summary>
        DepositPermission = 6,

        /// <summary>
        /// Request contactless delivery
        /// </summary>
        ContactlessDelivery = 7,

        /// <summary>
        /// (1-digit number) Refuse the parcel with or without return
        /// </summary>
        Refuse = 1
    }
}
