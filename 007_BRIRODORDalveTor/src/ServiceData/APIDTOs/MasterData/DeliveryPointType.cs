/*
 * Kinds of delivery point, marked with FlagsAttribute and numbered 1 to 3.
 */
using System;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.MasterData
{
    [Flags]
    public enum DeliveryPointType
    {
        ParcelShop = 1,
        ParcelLocker = 2,
        Depot = 3
    }
}
