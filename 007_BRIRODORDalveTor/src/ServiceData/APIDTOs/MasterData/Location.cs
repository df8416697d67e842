/*
 * Master-data location for one zip code in a country. It holds a Routing, a list of streets, lists
 * of allowed and mandatory service codes, and a HasRestrictedServices flag. The three lists start
 * empty, while Routing stays null until it is set.
 */
using System;
using System.Collections.Generic;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.MasterData
{
    public class Location
    {
        #region Constructors
        public Location()
        {
            AllowedServiceList = new List<string>();
            MandatoryServiceList = new List<string>();
            StreetList = new List<Street>();
        }
        #endregion Constructors
        public List<string> AllowedServiceList { get; set; }

        public string CountryIsoCode { get; set; }

        public Boolean HasRestrictedServices { get; set; }

        public List<string> MandatoryServiceList { get; set; }

        public string Name { get; set; }

        public Routing Routing { get; set; }

        public List<Street> StreetList { get; set; }

        public string ZipCode { get; set; }
    }
}
