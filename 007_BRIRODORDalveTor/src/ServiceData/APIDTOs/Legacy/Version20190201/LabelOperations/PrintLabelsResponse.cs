/*
 * Legacy print-labels response built from the latest one by MapFromLatest. The error list is
 * copied, the label bytes are passed on, and each info entry goes through
 * PrintLabelsInfo.MapFromLatest.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using System.Collections.Generic;
using System.Linq;
using DTOLatest = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.LabelOperations
{
    public class PrintLabelsResponse
    {
        #region Constructors
        public PrintLabelsResponse()
        {
            PrintLabelsErrorList = new List<ErrorInfo>();
            PrintLabelsInfoList = new List<PrintLabelsInfo>();
        }
        #endregion Constructors

        public byte[] Labels { get; set; }

        public List<ErrorInfo> PrintLabelsErrorList { get; set; }

        public List<PrintLabelsInfo> PrintLabelsInfoList { get; set; }

        /// <summary>
        /// Labels is assigned by reference, so the legacy and latest responses share one byte
        /// array. With a null latestResponse, all three properties end up null instead of keeping
        /// the empty lists the constructor created.
        /// </summary>
        public static PrintLabelsResponse MapFromLatest(DTOLatest.PrintLabelsResponse latestResponse)
        {
            return new PrintLabelsResponse()
            {
                PrintLabelsErrorList = latestResponse?.PrintLabelsErrorList?.ToList(),
                Labels = latestResponse?.Labels,
                PrintLabelsInfoList = latestResponse?.PrintLabelsInfoList.Select(it => PrintLabelsInfo.MapFromLatest(it)).ToList()
            };
        }
    }
}
