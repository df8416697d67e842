/*
 * One street within a Location, with its own Routing and a list of HouseNumberRange entries. The
 * list starts empty, so ranges can be added directly.
 */
using System.Collections.Generic;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.MasterData
{
    public class Street
    {
        #region Constructors
        public Street()
        {
            HouseNumberRangeList = new List<HouseNumberRange>();
        }
        #endregion Constructors
        public List<HouseNumberRange> HouseNumberRangeList { get; set; }

        public Routing Routing { get; set; }

        public string StreetName { get; set; }
    }
}
