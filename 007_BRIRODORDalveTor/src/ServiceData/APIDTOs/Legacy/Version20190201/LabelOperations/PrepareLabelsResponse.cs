/*
 * Legacy response for preparing labels, built from the latest response by MapFromLatest. It copies
 * the error list and converts each parcel entry through ParcelInfo.MapFromLatest.
 */
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using System.Collections.Generic;
using System.Linq;
using DTOLatest = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.LabelOperations
{
    public class PrepareLabelsResponse
    {
        #region Constructors
        public PrepareLabelsResponse()
        {
            ParcelInfoList = new List<ParcelInfo>();
            PrepareLabelsError = new List<ErrorInfo>();
        }
        #endregion Constructors

        public List<ParcelInfo> ParcelInfoList { get; set; }

        public List<ErrorInfo> PrepareLabelsError { get; set; }

        /// <summary>
        /// With a null latestResponse, both lists come out null rather than empty, because the
        /// initialiser overwrites the lists the constructor created. Otherwise ToList makes fresh
        /// lists, so adding to or removing from this response leaves latestResponse's lists
        /// unchanged.
        /// </summary>
        public static PrepareLabelsResponse MapFromLatest(DTOLatest.PrepareLabelsResponse latestResponse)
        {
            return new PrepareLabelsResponse()
            {
                PrepareLabelsError = latestResponse?.PrepareLabelsError?.ToList(),
                ParcelInfoList = latestResponse?.ParcelInfoList.Select(it => ParcelInfo.MapFromLatest(it)).ToList()
            };
        }
    }
}
