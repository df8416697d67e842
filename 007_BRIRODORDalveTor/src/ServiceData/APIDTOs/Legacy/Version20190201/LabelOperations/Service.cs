using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using DTOLatest = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.LabelOperations
{
    /// <summary>
    /// Service can be extended with a parameter.
    /// Each service can have and only one parameter.
    /// Exactly one of the parameters has a non-null value according to the service type. 
    /// All other parameter properties must be kept with null.
    /// </summary>
    public class Service
    {
        #region Constructors
        /// <summary>
        /// All parameters start as null, so a new Service has no parameter until the one for its
        /// code is set.
        /// </summary>
        public Service()
        {
        }
        #endregion Constructors

        #region ServiceParameters
        /// <summary>
        /// Returns ADR item information for the ADR service.
        /// </summary>
        /// 
        public ServiceParameterADR ADRParameter { get; set; }

        /// <summary>
        /// Parameter for the AOS service.
        /// </summary>
        public ServiceParameterString AOSParameter { get; set; }

        /// <summary>
        /// Unique server-side identifier of the service.
        /// </summary>
        public string Code { get; set; }

        /// <summary>
        /// Parameter for the CS1 service.
        /// </summary>
        public ServiceParameterString CS1Parameter { get; set; }

        /// <summary>
        /// Returns date for the DDS service.
        /// </summary>
        public ServiceParameterDateTime DDSParameter { get; set; }

        /// <summary>
        /// Parameter for the DPV service, holding a string and a decimal.
        /// </summary>
        public ServiceParameterStringDecimal DPVParameter { get; set; }

        /// <summary>
        /// Describes the required network and depot for the FDS service.
        /// </summary>
        public ServiceParameterString FDSParameter { get; set; }

        /// <summary>
        /// Describes the required network and depot for the FSS service.
        /// </summary>
        public ServiceParameterString FSSParameter { get; set; }

        /// <summary>
        /// Returns the insurance amount for the ISU service.
        /// </summary>
        public ServiceParameterDecimal INSParameter { get; set; }

        /// <summary>
        /// Parameter for the MMP service.
        /// </summary>
        public ServiceParameterDecimal MMPParameter { get; set; }

        /// <summary>
        /// Returns the required network and Pudo ID for the PSD service.
        /// </summary>
        public ServiceParameterStringInteger PSDParameter { get; set; }

        /// <summary>
        /// Returns the ime range for the SDS service.
        /// </summary>
        public ServiceParameterTimeRange SDSParameter { get; set; }

        /// <summary>
        /// Describes the type and version of the required C&D device for the SM1 service.
        /// </summary>
        public ServiceParameterString SM1Parameter { get; set; }

        /// <summary>
        /// Describes the type and version of the required C&D device for the SM2 service.
        /// </summary>
        public ServiceParameterString SM2Parameter { get; set; }

        /// <summary>
        /// Returns the 3 digit postal code for the SZL service.
        /// </summary>
        public ServiceParameterString SZLParameter { get; set; }
        #endregion ServicesParameters

        /// <summary>
        /// Service's value pair depending on the code value. Currently not used.
        /// </summary>
        public string Value { get; set; }

        /// <summary>
        /// Converts every parameter with the null-conditional operator, so each parameter that is
        /// null here stays null in the result. This keeps the rule that only one parameter is set.
        /// </summary>
        public DTOLatest.Service MapToLatest()
        {
            return new DTOLatest.Service()
            {
                ADRParameter = this.ADRParameter?.MapToLatest(),
                Code = this.Code,
                AOSParameter = this.AOSParameter?.MapToLatest(),
                CS1Parameter = this.CS1Parameter?.MapToLatest(),
                DDSParameter = this.DDSParameter?.MapToLatest(),
                DPVParameter = this.DPVParameter?.MapToLatest(),
                FDSParameter = this.FDSParameter?.MapToLatest(),
                FSSParameter = this.FSSParameter?.MapToLatest(),
                INSParameter = this.INSParameter?.MapToLatest(),
                MMPParameter = this.MMPParameter?.MapToLatest(),
                PSDParameter = this.PSDParameter?.MapToLatest(),
                SDSParameter = this.SDSParameter?.MapToLatest(),
                SM1Parameter = this.SM1Parameter?.MapToLatest(),
                SM2Parameter = this.SM2Parameter?.MapToLatest(),
                SZLParameter = this.SZLParameter?.MapToLatest()
            };
        }

        /// <summary>
        /// latestData must not be null. The static MapFromLatest of each parameter type returns
        /// null for null input, so unset parameters stay unset.
        /// </summary>
        public static Service MapFromLatest(DTOLatest.Service latestData)
        {
            return new Service()
            {
                ADRParameter = ServiceParameterADR.MapFromLatest(latestData.ADRParameter),
                Code = latestData.Code,
                AOSParameter = ServiceParameterString.MapFromLatest(latestData.AOSParameter),
                CS1Parameter = ServiceParameterString.MapFromLatest(latestData.CS1Parameter),
                DDSParameter = ServiceParameterDateTime.MapFromLatest(latestData.DDSParameter),
                DPVParameter = ServiceParameterStringDecimal.MapFromLatest(latestData.DPVParameter),
                FDSParameter = ServiceParameterString.MapFromLatest(latestData.FDSParameter),
                FSSParameter = ServiceParameterString.MapFromLatest(latestData.FSSParameter),
                INSParameter = ServiceParameterDecimal.MapFromLatest(latestData.INSParameter),
                MMPParameter = ServiceParameterDecimal.MapFromLatest(latestData.MMPParameter),
                PSDParameter = ServiceParameterStringInteger.MapFromLatest(latestData.PSDParameter),
                SDSParameter = ServiceParameterTimeRange.MapFromLatest(latestData.SDSParameter),
                SM1Parameter = ServiceParameterString.MapFromLatest(latestData.SM1Parameter),
                SM2Parameter = ServiceParameterString.MapFromLatest(latestData.SM2Parameter),
                SZLParameter = ServiceParameterString.MapFromLatest(latestData.SZLParameter)
            };
        }

    }
}
