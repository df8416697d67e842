/*
 * Returns the labels as one byte array along with per-parcel PrintLabelsInfo entries and errors;
 * the constructor starts both lists empty, and Labels stays null until it is set.
 */
using System.Collections.Generic;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations
{
    public class PrintLabelsResponse
    {
        #region ctor

        public PrintLabelsResponse()
        {
            PrintLabelsErrorList = new List<ErrorInfo>();
            PrintLabelsInfoList = new List<PrintLabelsInfo>();
        }

        #endregion // ctor

        #region Public api

        public byte[] Labels { get; set; }
        public List<ErrorInfo> PrintLabelsErrorList { get; set; }
        public List<PrintLabelsInfo> PrintLabelsInfoList { get; set; }

        #endregion // Public api
    }
}
