using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using System;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Parcel
{
    /// <summary>
    /// One tracking status of a shipment as reported by a depot.
    /// </summary>
    public class TrackTraceInfo
    {
        public TrackTraceInfo()
        {
        }

        /// <summary>
        /// COM: Codice dello stato attuale della spedizione. Il significato dei codici è descritto nell'ALLEGATO 2.
        /// </summary>
        public StatusKey Code { get; set; }

        /// <summary>
        /// COM: Denominazione del Depot.
        /// </summary>
        public string DepotName { get; set; }

        /// <summary>
        /// COM: Codice numerico del Depot.
        /// </summary>
        public int DepotNumber { get; set; }

        /// <summary>
        /// OPZIONALE: Eventuale ulteriore informazione.
        /// </summary>
        public string Info { get; set; }

        /// <summary>
        /// COM: Data/ora dell’ultimo aggiornamento ricevuto dalla procedura DELIS (eventualmente in ritardo rispetto all’evento reale).
        /// </summary>
        public DateTime Status { get; set; }
    }
}
