/*
 * Pairs a string with an optional integer for one service parameter, used by the legacy Service
 * for PSDParameter. Both parts are copied in either direction.
 */
using DTOLatest = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.LabelOperations
{
    public class ServiceParameterStringInteger
    {
        #region Constructors
        public ServiceParameterStringInteger()
        {
        }
        #endregion Constructors

        /// <summary>
        /// The integer is nullable, so a missing value survives mapping as null rather than turning
        /// into 0.
        /// </summary>
        public int? IntegerValue { get; set; }

        public string StringValue { get; set; }

        public DTOLatest.ServiceParameterStringInteger MapToLatest()
        {
            return new DTOLatest.ServiceParameterStringInteger()
            {
                IntegerValue = this.IntegerValue,
                StringValue = this.StringValue
            };
        }

        public static ServiceParameterStringInteger MapFromLatest(DTOLatest.ServiceParameterStringInteger latestData)
        {
            // Null input returns null, so parameters that are unset on the latest side stay unset
            // here.
            if (latestData == null)
            {
                return null;
            }

            return new ServiceParameterStringInteger()
            {
                IntegerValue = latestData.IntegerValue,
                StringValue = latestData.StringValue
            };
        }
    }
}
