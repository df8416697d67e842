using System;
using System.Collections.Generic;
using System.IO;
using System.Text;
using System.Windows.Forms;
using System.Xml.Serialization;
using BRIRODOR.Utility;
using BRIRODOR.WSC;

namespace BRIRODOR.DropOff
{
    /// <summary>
    /// A parcel shop or locker where the consignee collects the parcel. Day is System.DayOfWeek
    /// (Sunday = 0), as FrmSelect orders and names the days.
    /// </summary>
    public class DropoffPoint
    {
        [XmlAttribute] public string ID { get; set; }
        [XmlAttribute] public bool IsParcelLocker { get; set; }
        [XmlAttribute] public bool IsCODHandler { get; set; }
        [XmlAttribute] public string Name { get; set; }
        [XmlAttribute] public string Address { get; set; }
        [XmlAttribute] public string HouseNumber { get; set; }
        [XmlAttribute] public string HouseNumberInfo { get; set; }
        [XmlAttribute] public string CtrCode { get; set; }
        [XmlAttribute] public string ZipCode { get; set; }
        [XmlAttribute] public string CityName { get; set; }
        [XmlAttribute] public string ContactName { get; set; }
        [XmlAttribute] public string ContactPhone { get; set; }
        public List<Opening> Openings { get; set; }

        public class Opening
        {
            [XmlAttribute] public DayOfWeek Day { get; set; }
            [XmlAttribute] public string OpenHours { get; set; }
            [XmlAttribute] public string MidBreak { get; set; }
        }
    }

    /// <summary>
    /// The XML shape of DropOff_&lt;code&gt;.xml and of the getDropoffPoints reply.
    /// </summary>
    public class DropoffList
    {
        public string CtrCode { get; set; }
        public DateTime Updated { get; set; }
        public List<DropoffPoint> Data { get; set; }
    }

    /// <summary>
    /// Per-country cache of the drop-off points, kept like the ADR list: the file beside the program is
    /// read, the web service is asked for anything newer, and the list stays in memory once loaded.
    /// </summary>
    public class DropoffPoints
    {
        public static readonly DropoffPoints This = new DropoffPoints();
        private readonly Dictionary<string, List<DropoffPoint>> data = new Dictionary<string, List<DropoffPoint>>();

        private DropoffPoints() { }

        public List<DropoffPoint> GetData(string ctrCode)
        {
            ctrCode = ctrCode.ToUpper();
            lock (data)
            {
                List<DropoffPoint> points;
                if (data.TryGetValue(ctrCode, out points))
                    return points;

                string file = Path.Combine(Application.StartupPath, string.Format("DropOff_{0}.xml", ctrCode));
                DropoffList list = SerializationUtility.DeSerialize<DropoffList>(file);
                // "1" means nothing newer than the given time; a null reply keeps the file's list.
                string reply = new PHPWebService().GetDropoffList(ctrCode, list != null ? list.Updated : DateTime.MinValue);
                DropoffList newer = reply == null || reply == "1" ? null : SerializationUtility.DeSerialize<DropoffList>(Encoding.UTF8.GetBytes(reply));
                if (newer != null)
                {
                    SerializationUtility.Serialize(newer, file);
                    list = newer;
                }
                // Nothing loaded: an empty list, and the next call asks again.
                if (list == null || list.Data == null)
                    return new List<DropoffPoint>();
                return data[ctrCode] = list.Data;
            }
        }
    }
}
