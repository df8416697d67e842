/*
 * Gives From and To house-number bounds, a range type, and a Routing of its own for one range on a
 * Street.
 */
namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.MasterData
{
    public class HouseNumberRange
    {
        #region Constructors
        public HouseNumberRange()
        {
        }
        #endregion Constructors

        public int From { get; set; }

        public HouseNumberRangeType HouseNumberRangeType { get; set; }

        public Routing Routing { get; set; }

        public int To { get; set; }
    }
}
