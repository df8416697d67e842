/*
 * Response base that adds a change flag and a last update time to the inherited error code and
 * description.
 */
using System;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Common
{
    public class CachedResponseBase : ResponseBase
    {
        public CachedResponseBase()
        {
        }

        public bool IsChanged { get; set; }

        public DateTime LastUpdateTime { get; set; }
    }
}
