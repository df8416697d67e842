/*
 * Holder for the USM parameter: a delivery address, a content string, and a list of
 * ParcelProperties from the Custom LabelOperations namespace that the constructor starts empty.
 */
using System.Collections.Generic;
using BRIRODOR.DalveTor.APIServiceData.APIDTOs.Custom.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations
{
    public class ServiceParameterUSM
    {
        #region ctor

        public ServiceParameterUSM()
        {
            ParcelPropertyList = new List<ParcelProperties>();
        }
        #endregion // ctor

        #region Public api

        public List<ParcelProperties> ParcelPropertyList { get; set; }
        public Address DeliveryAddress { get; set; }
        public string Content { get; set; }

        #endregion // Public api
    }
}
