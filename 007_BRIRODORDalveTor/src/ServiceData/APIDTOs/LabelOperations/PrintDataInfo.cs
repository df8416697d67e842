/*
 * Print data for one parcel: the Parcel itself, its id, its number and its number with check
 * digit, plus depot, driver, sort and client reference strings. The two long numbers are stored
 * separately, and neither is computed from the other here.
 */
namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations
{
    public class PrintDataInfo
    {
        #region ctor

        public PrintDataInfo()
        { }
        #endregion ctor

        #region Public api

        public string B2CChar { get; set; }
        public string ClientReference { get; set; }
        public string Depot { get; set; }
        public string DepotNumber { get; set; }
        public string Driver { get; set; }
        public Parcel Parcel { get; set; }
        public int ParcelId { get; set; }
        public long ParcelNumber { get; set; }
        public long ParcelNumberWithCheckdigit { get; set; }
        public string Sort { get; set; }

        #endregion // Public api
    }
}
