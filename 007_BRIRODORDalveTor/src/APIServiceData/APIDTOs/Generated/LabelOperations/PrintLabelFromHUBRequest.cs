/*
 * Request for one parcel's label, identified by parcel number and PIN, with a token, a language
 * and a layout; both enum properties start at 0, which matches no member until set.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.APIServiceData.APIDTOs.Generated.LabelOperations
{
    public class PrintLabelFromHUBRequest : APIRequestBase
    {
        public string Token { get; set; }
        public long ParcelNumber { get; set; }
        public string PIN { get; set; }
        public APICommon.Language Language { get; set; }
        public APICommon.PrintLabelType PrintLabelType { get; set; }
    }
}
