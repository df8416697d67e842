/*
 * Depot number, short code and sorting details, attached to locations, streets and house number
 * ranges; every value is a string.
 */
namespace BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.MasterData
{
    public class Routing
    {
        public Routing()
        {

        }

        public string DepotNumber { get; set; }

        public string DepotShortCode { get; set; }

        public string DepotSortingInfo { get; set; }

        public string HubSortingInfo { get; set; }
    }
}
