/*
 * Serves localized message texts from languages.xml, which is loaded lazily on the first GetMsg
 * call into a map from language ID to message ID to text. The XML is read from the first ComMsg
 * element under the root. Each of its language elements carries a LangID attribute and one child
 * element per message.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using System.Xml;
using System.IO;

namespace BRIRODOR
{
    public class Lang
    {
        private Dictionary<string, Dictionary<string, string>> _srcData;

        private static Lang instance = null;
        private static object locker = new object();

        /// <summary>
        /// Double-checked locking creates the single instance; the constructor loads nothing.
        /// </summary>
        public static Lang This
        {
            get
            {
                if (instance == null)
                {
                    lock (locker)
                    {
                        if (instance == null)
                        {
                            instance = new Lang();
                        }
                    }
                }
                return instance;
            }
        }

        private Lang()
        {
        }

        private bool loadSrcData()
        {
            XmlDocument xmldoc = new XmlDocument();
            try
            {
                xmldoc.Load(Path.Combine(Application.StartupPath, "languages.xml"));
            }
            catch (Exception ex)
            {
                // _srcData stays null after a failure, so every later GetMsg call retries the load
                // and shows this box again.
                MessageBox.Show("Unable to load languages.xml!\r\n" + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return false;
            }

            // Language IDs are lowercased and element names become message IDs. Each "||" becomes
            // a line break, and for a repeated language or message ID the first occurrence wins.
            _srcData = xmldoc.DocumentElement.SelectNodes("ComMsg")[0].SelectNodes("language").Cast<XmlNode>()
                .Select(lngNode => new
                {
                    Lng = lngNode.Attributes["LangID"].Value.ToLower(),
                    Items = lngNode.SelectNodes("*").Cast<XmlNode>().Select(item => new
                    {
                        ID = item.Name,
                        Text = item.InnerText.Replace("||", Environment.NewLine)
                    }).GroupBy(item => item.ID).ToDictionary(k => k.Key, v => v.First().Text)
                }).GroupBy(lngNode => lngNode.Lng).ToDictionary(k => k.Key, v => v.First().Items);
            return true;
        }

        public string GetMsg(string lng, string id)
        {
            if (_srcData == null && !loadSrcData())
                return "";

            if (string.IsNullOrEmpty(id))
            {
                return "";
            }

            if (string.IsNullOrEmpty(lng))
            {
                lng = "en";
            }

            Dictionary<string, string> langDictionary;
            string message;

            // The language key is matched case-sensitively against lowercased IDs, so callers must
            // pass it in lower case. An unknown language or ID yields "" with no fallback to "en".
            if (_srcData.TryGetValue(lng, out langDictionary))
            {
                if (langDictionary.TryGetValue(id, out message))
                {
                    return message;
                }
            }

            return "";
        }
    }
}
