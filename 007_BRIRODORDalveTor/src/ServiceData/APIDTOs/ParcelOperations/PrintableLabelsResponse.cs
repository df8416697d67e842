/*
 * Extends GetPrintDataResponse from the LabelOperations namespace with the bytes of a PDF
 * document, which stay null until they are set.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.ParcelOperations
{
    public class PrintableLabelsResponse : GetPrintDataResponse
    {
        #region ctor

        /// <exclude />
        public PrintableLabelsResponse()
        { }

        #endregion ctor

        /// <summary>
        /// PDF dokumentum bájtjai
        /// </summary>
        public byte[] PdfDocument { get; set; }
    }
}
