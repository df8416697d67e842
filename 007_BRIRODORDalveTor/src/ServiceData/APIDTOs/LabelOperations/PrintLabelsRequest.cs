/*
 * Request to print the labels for a list of parcels, with a print position, a print dialog flag
 * and a printer type string; the constructor starts the parcel list empty.
 */
using System.Collections.Generic;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations
{
    public class PrintLabelsRequest : APIRequestBase
    {
        #region ctor

        public PrintLabelsRequest()
        {
            ParcelList = new List<Parcel>();
        }

        #endregion // ctor

        #region Public api

        public List<Parcel> ParcelList { get; set; }
        public int PrintPosition { get; set; }
        public bool ShowPrintDialog { get; set; }
        public string TypeOfPrinter { get; set; }

        #endregion // Public api
    }
}
