/*
 * Requests printable labels for the parcels in ParcelIdList, with PrintPosition, ShowPrintDialog
 * and TypeOfPrinter as print options. If a caller leaves the options unset, they default to 0,
 * false and null.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using System.Collections.Generic;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations
{
    public class GetPrintedLabelsRequest : APIRequestBase
    {
        #region Constructors
        public GetPrintedLabelsRequest()
        {
            ParcelIdList = new List<int>();
        }
        #endregion Constructors

        public List<int> ParcelIdList { get; set; }

        public int PrintPosition { get; set; }

        public bool ShowPrintDialog { get; set; }

        public string TypeOfPrinter { get; set; }
    }
}
