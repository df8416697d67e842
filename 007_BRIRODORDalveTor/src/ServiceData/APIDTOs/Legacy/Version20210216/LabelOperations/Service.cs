using LatestAPIDTOs = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20210216.LabelOperations
{
    /// <summary>
    /// NON è obbligatorio, viceversa, che sia indicato un VALUE-ADDED SERVICE.
    /// Il valore impostato per la posizione 2-3 del numero di sped. deve
    /// corrispondere ad almeno uno dei servizi codificati per il predetto codice cliente.
    /// </summary>
    public class Service
    {
        /// <summary>
        /// All parameters start as null, meaning the service has no such setting.
        /// </summary>
        public Service()
        {
        }

        /// <summary>
        /// ADR Parameter
        /// </summary>
        public ServiceParameterADR ADRParameter { get; set; }

        /// <summary>
        /// AOS Parameter
        /// </summary>
        public ServiceParameterString AOSParameter { get; set; }

        /// <summary>
        /// Service code
        /// </summary>
        public string Code { get; set; }

        /// <summary>
        /// CS1 Parameter
        /// </summary>
        public ServiceParameterString CS1Parameter { get; set; }

        /// <summary>
        /// DDS Parameter
        /// </summary>
        public ServiceParameterDateTime DDSParameter { get; set; }

        /// <summary>
        /// DPV Parameter
        /// </summary>
        public ServiceParameterStringDecimal DPVParameter { get; set; }

        /// <summary>
        /// FDS Parameter
        /// </summary>
        public ServiceParameterString FDSParameter { get; set; }

        /// <summary>
        /// FSS Parameter
        /// </summary>
        public ServiceParameterString FSSParameter { get; set; }

        /// <summary>
        /// INS Parameter
        /// </summary>
        public ServiceParameterDecimal INSParameter { get; set; }

        /// <summary>
        /// MMP Parameter
        /// </summary>
        public ServiceParameterDecimal MMPParameter { get; set; }

        /// <summary>
        /// PSD Parameter
        /// </summary>
        public ServiceParameterStringInteger PSDParameter { get; set; }

        /// <summary>
        /// SDS Parameter
        /// </summary>
        public ServiceParameterTimeRange SDSParameter { get; set; }

        /// <summary>
        /// SM1 Parameter
        /// </summary>
        public ServiceParameterString SM1Parameter { get; set; }

        /// <summary>
        /// SM2 Parameter
        /// </summary>
        public ServiceParameterString SM2Parameter { get; set; }

        /// <summary>
        /// SZL Parameter
        /// </summary>
        public ServiceParameterString SZLParameter { get; set; }

        /// <summary>
        /// Service value
        /// </summary>
        public string Value { get; set; }

        //Mapping

        public LatestAPIDTOs.Service MapToLatest()
        {
            // Value is not copied to the current service.
            return new LatestAPIDTOs.Service
            {
                ADRParameter = ADRParameter?.MapToLatest(),
                Code = Code,

                AOSParameter = AOSParameter?.MapToLatest(),
                CS1Parameter = CS1Parameter?.MapToLatest(),
                DDSParameter = DDSParameter?.MapToLatest(),
                DPVParameter = DPVParameter?.MapToLatest(),
                FDSParameter = FDSParameter?.MapToLatest(),
                FSSParameter = FSSParameter?.MapToLatest(),
                INSParameter = INSParameter?.MapToLatest(),
                MMPParameter = MMPParameter?.MapToLatest(),
                PSDParameter = PSDParameter?.MapToLatest(),
                SDSParameter = SDSParameter?.MapToLatest(),
                SM1Parameter = SM1Parameter?.MapToLatest(),
                SM2Parameter = SM2Parameter?.MapToLatest(),
                SZLParameter = SZLParameter?.MapToLatest()
            };
        }

        /// <summary>
        /// latestData must not be null, but each parameter mapper accepts null and returns null.
        /// </summary>
        public static Service MapFromLatest(LatestAPIDTOs.Service latestData)
        {
            // Value is not filled from the current service, so legacy clients never get it back.
            return new Service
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
