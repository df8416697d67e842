/*
 * Holds a country-coded, timestamped list of UN-numbered items stored as XML attributes, and tests
 * each item against a search text. Matching lowercases both sides, passes them through
 * RemoveDiacritics, and looks for the filter inside the UN number or the description.
 */
using System.Xml.Serialization;
using BRIRODOR.Utility;

namespace BRIRODOR.ADR
{
    public class AdrList
    {
        public string CtrCode { get; set; }
        public System.DateTime Updated { get; set; }
        public System.Collections.Generic.List<AdrItem> Data { get; set; }
    }

    public class AdrItem : IFilterable
    {
        [XmlAttribute]
        public int UN { get; set; }

        [XmlAttribute]
        public string Desc { get; set; }

        [XmlAttribute]
        public string EQ_Code { get; set; }

        [XmlAttribute]
        public string EQ_Info_Inner { get; set; }

        [XmlAttribute]
        public string EQ_Info_Outer { get; set; }

        [XmlAttribute]
        public string LQ_Info { get; set; }

        [XmlIgnore]
        public string EQ_Info { get 
        { 
            // Derived and excluded from XML: inner "30 ml" and outer "500 ml" give "30 ml / 500
            // ml".
            return string.Format("{0} / {1}", EQ_Info_Inner, EQ_Info_Outer); 
        } }


        public bool IsMatch(string expression)
        {
            // A null or empty expression matches every item, while "#NaN#" matches none.
            if (string.IsNullOrEmpty(expression)) return true;

            if (expression == "#NaN#") return false;

            string filter = expression.ToLower().RemoveDiacritics();
            bool locally_ok = true;

            // Prefixes are tested after lowercasing, so "EQ|1203" becomes "1203" and matches only
            // when EQ_Code is not "E0".
            if (filter.StartsWith("eq|"))
            {
                filter = filter.Substring(3);
                locally_ok = EQ_Code != "E0";
            }
            else if (filter.StartsWith("lq|"))
            {
                filter = filter.Substring(3);
                locally_ok = LQ_Info != "0";
            }

            if (locally_ok)
                return stringPropertyIsMatch(UN.ToString(), filter) ||
                       stringPropertyIsMatch(Desc, filter);
            else
                return false;
        }

        private bool stringPropertyIsMatch(string propertyValue, string expression)
        {
            // A null property never matches.
            return propertyValue != null && propertyValue.ToLower().RemoveDiacritics().Contains(expression);
        }
    }
}
