/*
 * Parcel statuses as bit flags; the powers of two combine, so Delivered|DeliveryError gives 12.
 */
using System;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Parcel
{
    [Flags]
    public enum StatusType
    {
        BeforeDelivery = 1,
        DeliveryInProgress = 2,
        Delivered = 4,
        DeliveryError = 8
    }
}
