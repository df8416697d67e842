/*
 * One opening entry for a delivery point; DayOfWeek resolves to this namespace's enum, not
 * System.DayOfWeek.
 */
using System;

namespace BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.MasterData
{
    public class DeliveryPointOpening
    {
        public DeliveryPointOpening()
        {

        }

        /// <summary>
        /// Break and Open are free text, not parsed times.
        /// </summary>
        public string Break { get; set; }

        public DayOfWeek DayOfWeek { get; set; }

        public string Open { get; set; }
    }
}
