/*
 * Describes one service on a label by Code and Value, plus a set of optional parameter properties.
 * Each property is typed by the shape of its data: ADR data, a string, a decimal, a date, a time
 * range, a string paired with a decimal or an integer, or a USM structure. Every parameter starts
 * null, and nothing here ties a parameter to the Code; the Applicable notes say where some of them
 * apply.
 */
namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations
{
    public class Service
    {
        #region ctor

        public Service()
        { }
        #endregion ctor

        #region Public api

        /// <summary>
        /// Several parameters share the same holder type, such as ServiceParameterString, so a
        /// parameter's meaning comes from the property that holds it, not from its type.
        /// </summary>
        public ServiceParameterADR ADRParameter { get; set; }
        public ServiceParameterString AOSParameter { get; set; }
        public string Code { get; set; }
        /// <summary>
        /// Applicable: PredictService
        /// </summary>
        public ServiceParameterString CS1Parameter { get; set; }
        /// <summary>
        /// Applicable: BackOfficeService
        /// </summary>
        public ServiceParameterDateTime DDSParameter { get; set; }
        public ServiceParameterStringDecimal DPVParameter { get; set; }
        public ServiceParameterString FDSParameter { get; set; }
        public ServiceParameterString FSSParameter { get; set; }
        public ServiceParameterDecimal INSParameter { get; set; }
        public ServiceParameterDecimal MMPParameter { get; set; }
        /// <summary>
        /// Applicable: PredictService
        /// </summary>
        public ServiceParameterStringInteger PSDParameter { get; set; }
        /// <summary>
        /// Applicable: BackOfficeService
        /// </summary>
        public ServiceParameterTimeRange SDSParameter { get; set; }
        /// <summary>
        /// Applicable: PredictService
        /// </summary>
        public ServiceParameterString SM1Parameter { get; set; }
        /// <summary>
        /// Applicable: PredictService
        /// </summary>
        public ServiceParameterString SM2Parameter { get; set; }
        /// <summary>
        /// Applicable: BackOfficeService
        /// </summary>
        public ServiceParameterString SZLParameter { get; set; }
        /// <summary>
        /// Applicable: BackOfficeService
        /// </summary>
        public ServiceParameterString SDRParameter { get; set; }
        public ServiceParameterUSM USMParameter { get; set; }
        public string Value { get; set; }

        #endregion // Public api
    }
}
