/*
 * Describes one delivery point from master data. It reuses the label Address type for the point's
 * location and holds a list of DeliveryPointOpening entries for its opening times. The constructor
 * creates only that list, so Address and the string properties stay null until they are set.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;
using System;
using System.Collections.Generic;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.MasterData
{
    public class DeliveryPoint
    {
        #region Constructors
        public DeliveryPoint()
        {
            DeliveryPointOpeningList = new List<DeliveryPointOpening>();
        }
        #endregion Constructors

        public Address Address { get; set; }

        public Boolean CardPaymentAllowed { get; set; }

        public List<DeliveryPointOpening> DeliveryPointOpeningList { get; set; }

        public DeliveryPointType DeliveryPointType { get; set; }

        public Boolean Dropoffpoint { get; set; }

        public string Id { get; set; }

        public decimal Latitude { get; set; }

        public decimal Longitude { get; set; }

        public string Matchcode { get; set; }

        public string PickupTime { get; set; }

        public string VendorURL { get; set; }
    }
}
