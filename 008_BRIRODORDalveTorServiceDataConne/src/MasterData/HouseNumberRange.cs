/*
 * A span of house numbers from From to To, tagged with a range type and its own routing.
 */
namespace BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.MasterData
{
    public class HouseNumberRange
    {
        public HouseNumberRange()
        {

        }

        public int From { get; set; }

        /// <summary>
        /// Both and Any share value 3, so either reads back as the same value.
        /// </summary>
        public HouseNumberRangeType HouseNumberRangeType { get; set; }

        public Routing Routing { get; set; }

        public int To { get; set; }    
    }
}
