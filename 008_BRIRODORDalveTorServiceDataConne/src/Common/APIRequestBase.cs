/*
 * Holds the credentials and client numbers shared by request types; the constructor gives each new
 * request an empty, non-null client number list.
 */
using System;
using System.Collections.Generic;

namespace BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.Common
{
    public class APIRequestBase
    {
        public APIRequestBase()
        {
            ClientNumberList = new List<Int32>(0);
        }

        public List<Int32> ClientNumberList { get; set; }

        public byte[] Password { get; set; }

        public string Username { get; set; }
    }
}
