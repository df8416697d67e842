/*
 * Gives the cash-on-delivery change result its legacy shape: a success flag and an error list,
 * both built from the current response.
 */
using System.Collections.Generic;
using System.Linq;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using AHCommon = BRIRODOR.DalveTor.ServiceData.APIDTOs.ParcelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.ParcelOperations
{
    public class ModifyCODResponse
    {
        public ModifyCODResponse()
        {
            // The list starts empty so a response built directly has no null error list.
            ModifyCODError = new List<ErrorInfo>();
        }

        #region Properties

        public List<ErrorInfo> ModifyCODError { get; set; }

        public bool Successful { get; set; }

        #endregion Properties
        #region Data mappers
        /// <summary>
        /// A null latestResponse gives Successful false and a null error list; otherwise the errors
        /// are copied into a new list.
        /// </summary>
        public static ModifyCODResponse MapFromLatest(AHCommon.ModifyCODResponse latestResponse) 
            => new ModifyCODResponse()
        {
            ModifyCODError = latestResponse?.ModifyCODError?.ToList(),
            Successful = latestResponse?.Successful ?? false,
        };

        #endregion Data mappers
    }
}
