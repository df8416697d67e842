using System.Collections.Generic;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations
{
    /// <summary>
    /// Parent parcel id together with the sub-parcel ids to delete; the id list starts empty.
    /// </summary>
    public class SuccessfullyDeleted
    {
        #region Constructor

        public SuccessfullyDeleted()
        {
            SubParcelIdList = new List<int>();
        }

        #endregion // Constructor

        #region Public API

        /// <summary>
        /// A szülő címke azonosítója amelyhez a törlendő címke tartozik.
        /// GetParcelList esetében nincs szülő címkéje a címkének, ez esetben 0-át adunk meg.
        /// </summary>
        public int ParcelId { get; set; }

        /// <summary>
        /// A törlendő címke azonosítója
        /// </summary>
        public List<int> SubParcelIdList { get; set; }

        #endregion // Public API
    }
}
