/*
 * Loads per-country address records (county, city, street, zip code) from XML files beside the
 * executable and keeps each country's data in two forms: a flat list and a nested lookup by
 * county, city and street. Every public query first calls loadDatabase for a code it has not seen
 * yet, so the data is read lazily and at most once per code. An availability flag is stored even
 * when loading fails. ResetDBs clears all three caches, so the next query reads the files again.
 */
namespace BRIRODOR.Cities
{
    using System.Collections.Generic;
    using System.Xml.Serialization;
    using System.Web;
    using System.Web.UI;
    using System.Web.Services;
    using System.Web.Services.Protocols;
    using System;
    using BRIRODOR.ADR;
    using System.Linq;
    using BRIRODOR.Utility;
    using System.IO;
    using System.Windows.Forms;

    public class CitiesDB
    {
        /// <summary>
        /// One address record, serialized as XML attributes.
        /// </summary>
        public class ZCR
        {
            [XmlAttribute]
            public string County { get; set; }
            [XmlAttribute]
            public string City { get; set; }
            [XmlAttribute]
            public string Street { get; set; }
            [XmlAttribute]
            public string ZipCode { get; set; }
        }

        static CitiesDB instance = null;
        static object locker = new object();

        public static CitiesDB This
        {
            get
            {
                if (instance == null)
                    lock (locker)
                    {
                        if (instance == null)
                            instance = new CitiesDB();
                    }
                return instance;
            }
        }
        /// <summary>
        /// Maps country code, then county, then city, then street, to the records that share that
        /// street.
        /// </summary>
        Dictionary<string, Dictionary<string, Dictionary<string, Dictionary<string, ZCR[]>>>> dataSource = new Dictionary<string, Dictionary<string, Dictionary<string, Dictionary<string, ZCR[]>>>>();
        /// <summary>
        /// A false entry marks a missing or unreadable file, which stops repeated loading attempts
        /// until ResetDBs runs.
        /// </summary>
        Dictionary<string, bool> dataSourceIsAvailable = new Dictionary<string, bool>();
        /// <summary>
        /// The same records as dataSource in file order, stored only for codes that loaded
        /// successfully.
        /// </summary>
        Dictionary<string, List<ZCR>> DBFull = new Dictionary<string, List<ZCR>>();

        private CitiesDB() { }
        public List<ZCR> GetDBFull(string ctrCode)
        {
            if (!dataSourceIsAvailable.ContainsKey(ctrCode))
                loadDatabase(ctrCode);

            // A code whose file is missing or could not be read yields null rather than an empty
            // collection.
            if (!dataSourceIsAvailable[ctrCode])
                return null;

            return DBFull[ctrCode];
        }
        public Dictionary<string, Dictionary<string, Dictionary<string, ZCR[]>>> GetDB(string ctrCode)
        {
            if (!dataSourceIsAvailable.ContainsKey(ctrCode))
                loadDatabase(ctrCode);

            if (!dataSourceIsAvailable[ctrCode])
                return null;

            return dataSource[ctrCode];
        }
        public bool DataSourceIsAvailable(string ctrCode)
        {
            if (!dataSourceIsAvailable.ContainsKey(ctrCode))
                loadDatabase(ctrCode);

            return dataSourceIsAvailable[ctrCode];
        }
        /// <summary>
        /// All three dictionaries must be cleared together, because the getters assume a true flag
        /// means the other two entries exist.
        /// </summary>
        public void ResetDBs()
        {
            dataSource.Clear();
            DBFull.Clear();
            dataSourceIsAvailable.Clear();
        }

        //---------------------------------------------------------------------
        string getCitiesFile(string ctrCode)
        {
            // Only the file name is lower-cased; dictionary keys keep the code as given, so "HU"
            // and "hu" become separate cache entries that read the same file.
            return Path.Combine(Application.StartupPath, String.Format("cities_{0}.xml", ctrCode.ToLower()));
        }
        void loadDatabase(string ctrCode)
        {
            string fileName = getCitiesFile(ctrCode);
            if (!File.Exists(fileName))
            {
                dataSourceIsAvailable[ctrCode] = false;
                return;
            }

            List<ZCR> DBTmp = SerializationUtility.DeSerialize<List<ZCR>>(fileName);
            // A null County, City or Street is grouped under the empty-string key. For example,
            // two records with County "A", City null and Street "X" end up together in
            // dataSource[code]["A"][""]["X"] as a two-element array.
            if (DBTmp != null)
            dataSource[ctrCode] = DBTmp.GroupBy(g1 => g1.County ?? string.Empty)
                                       .ToDictionary(k1 => k1.Key,
                                                     v1 => v1.GroupBy(g2 => g2.City ?? string.Empty)
                                                             .ToDictionary(k2 => k2.Key,
                                                                           v2 => v2.GroupBy(g3 => g3.Street ?? string.Empty)
                                                                                   .ToDictionary(k3 => k3.Key,
                                                                                                 v3 => v3.ToArray())));
            // The flag is set only after the nested dictionary is built, so a true flag always
            // comes with data in both caches.
            dataSourceIsAvailable[ctrCode] = (DBTmp != null);
            if (dataSourceIsAvailable[ctrCode])
                DBFull[ctrCode] = DBTmp;
        }

    }


}
