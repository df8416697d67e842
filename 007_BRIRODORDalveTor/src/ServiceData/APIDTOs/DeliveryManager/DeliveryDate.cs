/*
 * Pairs a calendar date with a flag that says whether that date is available.
 */
using System;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.DeliveryManager
{
    public class DeliveryDate
    {
        #region ctor

        public DeliveryDate()
        {
        }
        #endregion

        #region Public API

        public DateTime Date { get; set; }
        public bool IsAvailable { get; set; }

        #endregion
    }
}
