/*
 * One opening entry for a delivery point, keyed by System.DayOfWeek, with the opening and break
 * times kept as plain strings.
 */
using System;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.MasterData
{
    public class DeliveryPointOpening
    {
        #region Constructors
        public DeliveryPointOpening()
        {
        }
        #endregion Constructors

        public string Break { get; set; }

        public DayOfWeek DayOfWeek { get; set; }

        public string Open { get; set; }
    }
}
