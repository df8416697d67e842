/*
 * Base for API requests that carry a username, a password as bytes and a client number list; the
 * constructor starts the list empty, not null.
 */
using System.Collections.Generic;
using System.Runtime.Serialization;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Common
{
    [DataContract]
    public class APIRequestBase
    {
        public APIRequestBase() 
        {
            ClientNumberList = new List<int>();
        }

        [DataMember]
        public List<int> ClientNumberList { get; set; }
        [DataMember]
        public byte[] Password { get; set; }
        [DataMember]
        public string Username { get; set; }
    }
}
