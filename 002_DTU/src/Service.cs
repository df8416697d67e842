/*
 * Names a service by code and attaches typed pieces of information to it.
 */
namespace DTU
{
	using System.Xml.Serialization;


	public class Service
    {
        [XmlAttribute]
        public string Code { get; set; }

        public ServiceInfo[] Info { get; set; }
    }

    public class ServiceInfo
    {
        /// <summary>
        /// Written as the member name, such as SMSText, rather than its number.
        /// </summary>
        [XmlAttribute]
        public ServiceInfoType InfoType { get; set; }

        [XmlAttribute]
        public string InfoData { get; set; }
    }

    public enum ServiceInfoType
    {
        INFO = 0,
        CONTENT = 1,
        PID = 2,
        SMSText = 3,
        ServiceCode = 4,
        ExtraCover = 5
    }
}
