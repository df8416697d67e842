/*
 * A named street within a location, with its own routing and a list of house number ranges.
 */
using System.Collections.Generic;

namespace BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.MasterData
{
    public class Street
    {
        public Street()
        {
            // The range list starts empty, so a new street has no null list until a caller sets
            // one.
            HouseNumberRangeList = new List<HouseNumberRange>(0);
        }

        public List<HouseNumberRange> HouseNumberRangeList { get; set; }

        public Routing Routing { get; set; }

        public string StreetName { get; set; }
    }
}
