/*
 * Adds a nullable last-update time to the base request, so callers may leave it unset.
 */
using System;

namespace BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.Common
{
    public class CachedRequestBase : APIRequestBase
    {
        public CachedRequestBase() : base()
        {

        }

        public DateTime? LastUpdateTime { get; set; }
    }
}
