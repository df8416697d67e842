/*
 * Loads the country records from countries.xml beside the executable once, on first access to
 * This, and answers lookups by country code or by any of a record's names. The constructor builds
 * two indexes over the same records: one by code, and one by lowercased name plus its
 * RemoveDiacritics form. GetRecord is the one lookup path, and IsBRIRODORCountry and
 * CustomsRequired build on it. FillCmb binds records to a combo box, and DefaultCountry reads its
 * code from config.xml through ConfigMaintenance.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using BRIRODOR.Utility;

namespace BRIRODOR
{
    public class Countries
    {
        private const string CTRFILE = "countries.xml";
        private CountryRecord[] countryData;
        private Dictionary<string, CountryRecord> byName;
        private Dictionary<string, CountryRecord> byCtrCode;
        private CountryRecord defaultCountry = null;
        private static Countries instance = null;
        private static object locker = new object();

        /// <summary>
        /// Double-checked locking creates the instance once; if loading throws, instance stays null
        /// and the next access tries again.
        /// </summary>
        public static Countries This
        {
            get
            {
                if (instance == null)
                {
                    lock (locker)
                    {
                        if (instance == null)
                        {
                            instance = new Countries();
                        }
                    }
                }
                return instance;
            }
        }

        private Countries()
        {
            countryData = SerializationUtility.DeSerialize<CountryRecord[]>(Path.Combine(Application.StartupPath, CTRFILE));
            // ToDictionary throws on a repeated CtrCode, so each code must appear only once in the
            // file.
            byCtrCode = countryData.ToDictionary(k => k.CtrCode, v => v);

            // When two records share a name, or one record's name equals another's
            // RemoveDiacritics form, GroupBy keeps the record that comes first.
            byName = countryData.SelectMany(cr => cr.Names.Select(ld => new { Name = ld.Name.ToLower(), CR = cr }))
              .Union(countryData.SelectMany(cr => cr.Names.Select(ld => new { Name = Common.RemoveDiacritics(ld.Name.ToLower()), CR = cr })))
              .GroupBy(i => i.Name).ToDictionary(k => k.Key, v => v.First().CR);
        }

        public bool GetRecord(string countryName, out CountryRecord result)
        {
            result = null;

            if (string.IsNullOrEmpty(countryName))
            {
                return false;
            }

            countryName = countryName.Trim();

            // A code matches only if it is stored in upper case. After that, name lookups try the
            // lowercased text as given and then its RemoveDiacritics form.
            if (byCtrCode.TryGetValue(countryName.ToUpper(), out result))
            {
                return true;
            }

            if (byName.TryGetValue(countryName.ToLower(), out result))
            {
                return true;
            }

            if (byName.TryGetValue(Common.RemoveDiacritics(countryName.ToLower()), out result))
            {
                return true;
            }

            // Accepts text with exactly one hyphen whose left part is a code: "de - Germany"
            // splits into "de " and " Germany", which gives "DE".
            if (countryName.Split('-').Length == 2 && byCtrCode.TryGetValue(countryName.Split('-')[0].ToUpper().Trim(), out result))
            {
                return true;
            }

            return false;
        }

        public bool IsBRIRODORCountry(string country)
        {
            CountryRecord c;
            return GetRecord(country, out c) && c.IsBRIRODOR;
        }

        public bool CustomsRequired(string country)
        {
            CountryRecord c;
            // An empty or unknown country counts as needing customs.
            return !GetRecord(country, out c) || c.CustReq;
        }

        public void FillCmb(ComboBox cmbSel, string lng, bool globalAllowed)
        {
            IEnumerable<KeyValuePair<string, CountryRecord>> cList;
            if (!globalAllowed)
            {
                cList = byCtrCode.Where(i => i.Value.IsBRIRODOR);
            }
            else
            {
                cList = byCtrCode;
            }
            // BindingSource over the dictionary exposes KeyValuePair items, so the combo shows the
            // localized name and SelectedValue is the CountryRecord.
            cmbSel.DataSource = new BindingSource(cList.Select(k => new { K = k.Value, V = k.Value.GetName(lng) })
                .OrderBy(i => i.V).ToDictionary(k => k.K, v => v.V), null);
            cmbSel.DisplayMember = "Value";
            cmbSel.ValueMember = "Key";
        }

        public CountryRecord DefaultCountry
        {
            get
            {
                if (defaultCountry == null)
                {
                    var sel = ConfigMaintenance.This.GetXmlAttr("defaultCountry", "CtrCode");
                    // A failed TryGetValue leaves defaultCountry null, so the config is read again
                    // on the next get; setting the property to null has the same effect.
                    if (string.IsNullOrEmpty(sel) || !byCtrCode.TryGetValue(sel, out defaultCountry))
                    {
                        return null;
                    }
                }
                return defaultCountry;
            }
            set
            {
                defaultCountry = value;
            }
        }
    }
}
