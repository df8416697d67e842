/*
 * Holds one country read from XML: its code and two flags as attributes, plus a list of localized
 * names. GetName picks a name by language with an English fallback, and GetFullName puts the code
 * in front of it.
 */
using System.Collections.Generic;
using System.Linq;
using System.Xml.Serialization;

namespace BRIRODOR
{
    public class CountryRecord
    {
        [XmlAttribute]
        public string CtrCode { get; set; }

        [XmlAttribute]
        public bool CustReq { get; set; }

        [XmlAttribute]
        public bool IsBRIRODOR { get; set; }

        public Loc[] Names { get; set; }

        /// <summary>
        /// Built from Names on the first GetName call that finds Names set, and then never rebuilt,
        /// so later changes to Names are not seen.
        /// </summary>
        Dictionary<string, string> names_dict = null;
        public string GetName(string lng)
        {
            if (names_dict == null && Names != null)
            {
                // When a language appears more than once, the first entry's name wins. Keys are
                // stored exactly as written in Lng, but lookups upper-case the request, so only
                // upper-case Lng values can ever match.
                names_dict = Names.GroupBy(i => i.Lng).ToDictionary(k => k.Key, v => v.First().Name);
            }
            if (names_dict == null || string.IsNullOrEmpty(lng))
            {
                return null;
            }
            string ctrName;
            if (names_dict.TryGetValue(lng.ToUpper(), out ctrName))
            {
                return ctrName;
            }
            // English fallback: with Names PL=Polska and EN=Poland, GetName("de") returns "Poland"
            // and GetName("pl") returns "Polska".
            if (names_dict.TryGetValue("EN", out ctrName))
            {
                return ctrName;
            } 
            return null;
        }

        public string GetFullName(string lng)
        {
            string ctrName = GetName(lng);
            if (ctrName == null)
            {
                return null;
            }
            // With CtrCode "PL" this gives "PL-Polska".
            return string.Format("{0}-{1}", CtrCode, ctrName);
        }

        public override string ToString()
        {
            return CtrCode;
        }
    }

}
