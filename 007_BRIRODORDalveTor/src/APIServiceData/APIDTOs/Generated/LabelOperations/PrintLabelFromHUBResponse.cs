/*
 * Response that adds a single raw byte array, Data, to the fields inherited from ResponseBase.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.APIServiceData.APIDTOs.Generated.LabelOperations
{
    public class PrintLabelFromHUBResponse : ResponseBase
    {
        public byte[] Data { get; set; }
    }
}
