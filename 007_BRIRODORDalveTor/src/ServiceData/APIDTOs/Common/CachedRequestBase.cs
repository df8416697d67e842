/*
 * Request base that adds an optional last update time to the inherited credentials.
 */
using System;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Common
{
    public class CachedRequestBase : APIRequestBase
    {
        public CachedRequestBase()
        {
        }

        public DateTime? LastUpdateTime { get; set; }
    }
}
