using System;

namespace BRIRODOR.DalveTor.APIServiceData.PublicTools
{
    /// <summary>
    /// Address Object to handle address as a whole
    /// </summary>

    public class Address
    {
        /// <summary>
        /// Street part of a split address; AddressTool always returns it trimmed and never null.
        /// </summary>
        public string StreetName { get; set; }
        public string HouseNumber { get; set; }
        public string HouseNumberInfo { get; set; }
    }
}
