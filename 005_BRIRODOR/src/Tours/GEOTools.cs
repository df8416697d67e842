using System;
using BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.MasterData;
using BRIRODOR.Utility;
using BRIRODOR.WSC;

namespace BRIRODOR.DalveTor
{
    /// <summary>
    /// The carrier's master data (locations with their routing) as ToursUtil reads them.
    /// </summary>
    public static class GEOTools
    {
        public static string GetDepotShortCode(ServiceData.ConnectAPIDTOs.MasterData.Routing routing)
        {
            return routing?.DepotShortCode ?? routing?.DepotNumber ?? "";
        }

        /// <summary>
        /// The locations of a country changed since the given time, Data holding their JSON gzipped, asked
        /// through the program's web service (JS_WSC). Null when the call fails.
        /// </summary>
        public static ConnectServiceProxy.GetLocationsResponse GetLocationsCompressed(string ctrCode, DateTime since)
        {
            JS_WSC wsc = new JS_WSC();
            wsc.ErrorOccured += (sender, ex) => Log.This.LogError("GetLocationsCompressed", ex.ToString());
            var resp = wsc.GetData<ConnectServiceProxy.GetLocationsResponse, GetLocationsRequest>(ctrCode, "masterdata", "getLocationsCompressed",
                new GetLocationsRequest() { CountryIsoCode = ctrCode, LastUpdateTime = since });
            return resp != null && resp.status ? resp.data : null;
        }
    }
}

namespace BRIRODOR.DalveTor.ConnectServiceProxy
{
    public class GetLocationsResponse : ServiceData.ConnectAPIDTOs.MasterData.GetLocationsResponse { }
}

namespace BRIRODOR.DalveTor.MasterDataServiceProxy
{
    /// <summary>
    /// Reply of the carrier's former master-data service, the locations as objects; only the obsolete
    /// ToursUtil.ParseGEOLocations overload, which nothing calls, reads it.
    /// </summary>
    public class GetLocationsResponse : ServiceData.APIDTOs.Common.CachedResponseBase
    {
        public ServiceData.APIDTOs.MasterData.Location[] LocationList { get; set; }
    }
}
