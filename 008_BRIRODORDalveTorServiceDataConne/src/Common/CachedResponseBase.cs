/*
 * Base response reporting whether data changed and when it was last updated; the time cannot be
 * null.
 */
using System;

namespace BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.Common
{
    public class CachedResponseBase
    {
        public CachedResponseBase()
        {

        }

        public bool IsChanged { get; set; }

        public DateTime LastUpdateTime { get; set; }
    }
}
