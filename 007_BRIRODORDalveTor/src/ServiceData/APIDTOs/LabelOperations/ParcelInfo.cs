/*
 * Pairs a parcel id with the client's reference for that parcel. The legacy PrintLabelsInfo
 * derives from this class.
 */
namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations
{
    public class ParcelInfo
    {
        #region Constructors
        public ParcelInfo()
        {
        }
        #endregion Constructors

        public string ClientReference { get; set; }
        public int ParcelId { get; set; }
    }
}
