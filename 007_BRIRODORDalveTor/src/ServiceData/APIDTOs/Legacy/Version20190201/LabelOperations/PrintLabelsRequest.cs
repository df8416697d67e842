/*
 * Legacy print-labels request that MapToLatest turns into the latest PrintLabelsRequest. The print
 * options, credentials and client numbers are copied, and each legacy Parcel is converted through
 * its own MapToLatest.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using System.Collections.Generic;
using System.Linq;
using DTOLatest = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.LabelOperations
{
    public class PrintLabelsRequest : APIRequestBase
    {
        #region Constructors
        public PrintLabelsRequest()
        {
            ParcelList = new List<Parcel>();
        }
        #endregion Constructors

        public List<Parcel> ParcelList { get; set; }

        public int PrintPosition { get; set; }

        public bool ShowPrintDialog { get; set; }

        public string TypeOfPrinter { get; set; }

        /// <summary>
        /// Null lists stay null rather than becoming empty. Non-null lists are copied by ToList, so
        /// the latest request does not share the legacy list objects. PrintPosition and
        /// ShowPrintDialog carry over even when they still hold their defaults of 0 and false.
        /// </summary>
        public DTOLatest.PrintLabelsRequest MapToLatest()
        {
            return new DTOLatest.PrintLabelsRequest()
            {
                ClientNumberList = ClientNumberList?.ToList(),
                ParcelList = ParcelList?.Select(it => it.MapToLatest()).ToList(),
                PrintPosition = PrintPosition,
                ShowPrintDialog = ShowPrintDialog,
                TypeOfPrinter = TypeOfPrinter,
                Password = Password,
                Username = Username,
            };
        }
    }
}
