/*
 * Wraps a single DateTime so that a whole date parameter can be null even though the value itself
 * is not nullable.
 */
using System;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations
{
    public class ServiceParameterDateTime
    {
        #region ctor

        public ServiceParameterDateTime()
        { }
        #endregion ctor

        #region Public api

        public DateTime Value { get; set; }

        #endregion // Public api
    }
}
