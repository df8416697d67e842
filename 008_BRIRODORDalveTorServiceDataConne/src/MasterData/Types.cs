/*
 * Enums used by the master data types.
 */
using System;

namespace BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.MasterData
{
    public enum DayOfWeek
    {
        /// <summary>
        /// Numbered 1 to 7 from Monday, unlike System.DayOfWeek, which starts at Sunday = 0.
        /// </summary>
        Monday = 1,
        Tuesday = 2,
        Wednesday = 3,
        Thursday = 4,
        Friday = 5,
        Saturday = 6,
        Sunday = 7
    }

    [Flags]
    public enum DeliveryPointType
    {
        ParcelShop = 0x1,
        ParcelLocker = 0x2,
        /// <summary>
        /// Depot is 1 | 2 = 3, so HasFlag(ParcelShop) is true for a depot too.
        /// </summary>
        Depot = ParcelShop | ParcelLocker
    }

    public enum HouseNumberRangeType
    {
        Odd = 0x1,
        Even = 0x2,
        Both = Odd | Even,
        /// <summary>
        /// Any is an alias of Both, so both names hold 3 and can't be told apart.
        /// </summary>
        Any = Both
    }
}
