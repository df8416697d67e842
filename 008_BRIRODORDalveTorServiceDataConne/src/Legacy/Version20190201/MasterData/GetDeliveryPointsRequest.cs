/*
 * Legacy delivery point request that converts itself into the current request type by copying each
 * field one to one.
 */
using System;
using System.Linq;
using BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.Legacy.Version20190201.MasterData
{
    public class GetDeliveryPointsRequest: CachedRequestBase
    {
        public GetDeliveryPointsRequest()
            : base()
        {

        }

        public String CountryIsoCode { get; set; }

        public BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.MasterData.GetDeliveryPointsRequest MapToLatest()
        {
            return new ConnectAPIDTOs.MasterData.GetDeliveryPointsRequest()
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
