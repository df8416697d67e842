/*
 * Legacy locations request that converts itself into the current request type by copying each
 * field one to one.
 */
using System.Linq;
using BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.Legacy.Version20190201.MasterData
{
    public class GetLocationsRequest : CachedRequestBase
    {
        public GetLocationsRequest()
            : base()
        {

        }

        public string CountryIsoCode { get; set; }

        public BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.MasterData.GetLocationsRequest MapToLatest()
        {
            return new ConnectAPIDTOs.MasterData.GetLocationsRequest()
            {
                ClientNumberList = this.ClientNumberList?.ToList(),
                CountryIsoCode = this.CountryIsoCode,
                LastUpdateTime = this.LastUpdateTime,
                Password = this.Password,
                Username = this.Username
            };
        }
    }
}
