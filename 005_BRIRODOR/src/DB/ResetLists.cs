/*
 * Both events clear the cached B2C tour list and the parcel number ranges through their shared
 * instances, in the same order.
 */
using BRIRODOR.Tours;

namespace BRIRODOR.DB
{
    public static class ResetLists
    {
        public static void DBChanged()
        {
            ToursUtil.This.ResetB2CList();
            ParcelNumberRanges.This.Reset();
        }

        public static void ParcelNumberRangeImported()
        {
            ToursUtil.This.ResetB2CList();
            ParcelNumberRanges.This.Reset();
        }
    }
}
