/*
 * Groups the depot number, the depot short code, and the depot and hub sorting strings that
 * Location, Street and HouseNumberRange each carry.
 */
namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.MasterData
{
    public class Routing
    {
        #region Constructors
        public Routing()
        {
        }
        #endregion Constructors

        public string DepotNumber { get; set; }

        public string DepotShortCode { get; set; }

        public string DepotSortingInfo { get; set; }

        public string HubSortingInfo { get; set; }
    }
}
