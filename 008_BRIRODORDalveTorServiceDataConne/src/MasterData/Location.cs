/*
 * A location keyed by country and zip code, holding allowed and mandatory service names, its
 * routing and a list of streets with house number ranges.
 */
using System.Collections.Generic;

namespace BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.MasterData
{
    public class Location
    {
        public Location()
        {
            // Each list starts empty, so a new location has no null lists until a caller replaces
            // one.
            AllowedServiceList = new List<string>(0);
            MandatoryServiceList = new List<string>(0);
            StreetList = new List<Street>(0);
        }

        public List<string> AllowedServiceList { get; set; }

        public string CountryIsoCode { get; set; }

        public bool HasRestrictedServices { get; set; }

        public List<string> MandatoryServiceList { get; set; }

        public string Name { get; set; }

        public Routing Routing { get; set; }

        public List<Street> StreetList { get; set; }

        public string ZipCode { get; set; }
    }
}
