/*
 * Pairs a string with a decimal for one service parameter and copies both parts unchanged to and
 * from the latest ServiceParameterStringDecimal.
 */
using DTOLatest = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.LabelOperations
{
    public class ServiceParameterStringDecimal
    {
        #region Constructors
        public ServiceParameterStringDecimal()
        {
        }
        #endregion Constructors

        public decimal DecimalValue { get; set; }

        public string StringValue { get; set; }

        public DTOLatest.ServiceParameterStringDecimal MapToLatest()
        {
            return new DTOLatest.ServiceParameterStringDecimal()
            {
                DecimalValue = this.DecimalValue,
                StringValue = this.StringValue
            };
        }

        public static ServiceParameterStringDecimal MapFromLatest(DTOLatest.ServiceParameterStringDecimal latestData)
        {
            // A null latest parameter maps to null. Otherwise a zero DecimalValue or a null
            // StringValue is copied as it is, so only a null wrapper marks an absent parameter.
            if (latestData == null)
            {
                return null;
            }

            return new ServiceParameterStringDecimal()
            {
                DecimalValue = latestData.DecimalValue,
                StringValue = latestData.StringValue
            };
        }
    }
}
