/*
 * One requested delivery change: a change type together with optional data such as a new address,
 * an authorized person, a date and a delivery point. Because the numbers and the date are
 * nullable, an entry can leave a value unset instead of sending zero.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Location;
using System;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.DeliveryManager
{
    public class SetDeliveryChangeData
    {
        #region ctor

        public SetDeliveryChangeData() { }

        #endregion //ctor

        #region Public API

        public Address Address { get; set; }
        public string AuthorizedPersonName { get; set; }
        public string AuthorizedPersonPhone { get; set; }
        public int? ContactlessDelivery { get; set; }
        public DeliveryChangeType DeliveryChangeType { get; set; }
        public DateTime? DeliveryDate { get; set; }
        public int? DeliveryPointId { get; set; }

        public string DepositPermission { get; set; }
        public int? EveningDelivery { get; set; }

        #endregion //Public API
    }
}
