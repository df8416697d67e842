/*
 * Carries the delivery change for a parcel: a contact email, delivery info and a list of change
 * entries, which the constructor starts empty so callers can add to it directly.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Location;
using System.Collections.Generic;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.DeliveryManager
{
    public class DeliveryChangeParcel
    {
        #region ctor

        public DeliveryChangeParcel()
        {
            SetDeliveryChangeDataList = new List<SetDeliveryChangeData>();
        }

        #endregion //ctor

        #region Public API

        public string ContactEmail { get; set; }

        public string DeliveryInfo { get; set; }
        public List<SetDeliveryChangeData> SetDeliveryChangeDataList { get; set; }

        #endregion //Public API
    }
}
