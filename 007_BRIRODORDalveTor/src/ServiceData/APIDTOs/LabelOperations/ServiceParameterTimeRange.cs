/*
 * Holds the start and end DateTime of a time window; nothing here checks that TimeFrom comes
 * before TimeTo.
 */
using System;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations
{
    public class ServiceParameterTimeRange
    {
        #region ctor

        public ServiceParameterTimeRange()
        { }
        #endregion ctor

        #region Public api

        public DateTime TimeFrom { get; set; }
        public DateTime TimeTo { get; set; }

        #endregion // Public api
    }
}
