/*
 * Reads XML files from the application's startup folder and reshapes their contents into text.
 * CheckLanguagesXml collects the distinct message names under ComMsg and, for six language codes,
 * finds the names for which Lang.This.GetMsg returns empty text. LoadStatusesXml builds one
 * element per language from each root child, taking the element text from that language's
 * attribute.
 */
using BRIRODOR.Temp;
using System;
using System.Collections.Generic;
using System.Linq;
using System.IO;
using System.Xml;
using System.Windows.Forms;

namespace BRIRODOR.Temp
{
    public static class Test
    {
        public static void ShowDialog()
        {
            using (OpenFileDialog openFileDialog1 = new OpenFileDialog())
            {
                openFileDialog1.ShowDialog();
            }
        }

        public static void CheckLanguagesXml()
        {
            String f = System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "languages.xml");

            XmlDocument xmlDoc = new XmlDocument();
            xmlDoc.Load(f);

            List<String> all = new List<String>();

            // Takes every child of ComMsg, then every element beneath each of those, and keeps
            // each name once. For example, names a,b under one child and b,c under another give
            // a,b,c.
            all = xmlDoc.DocumentElement.SelectSingleNode("ComMsg").Cast<XmlNode>().SelectMany(i => i.SelectNodes("*").Cast<XmlNode>()).Select(i => i.Name).GroupBy(i => i).Select(i => i.Key).ToList();

            Dictionary<String, String[]> missing = new Dictionary<String, String[]>()
            {
                {"hu",null},
                {"sk",null},
                {"cs",null},
                {"ro",null},
                {"en",null},
                {"sl",null},
            };

            // Keys are copied to a list first because the loop body assigns into the same
            // dictionary.
            missing.Keys.ToList().ForEach(lng =>
            {
                // A name counts as missing for a language only when the lookup returns zero-length
                // text.
                missing[lng] = all.Where(i => Lang.This.GetMsg(lng, i).Length == 0).ToArray();
            });

            String.Join("\n", missing.Select(k => k.Key + ":" + String.Join(",", k.Value)).ToArray());
        }

        public static void LoadStatusesXml()
        {
            String f = System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "statuses.xml");

            XmlDocument xmlDoc = new XmlDocument();
            xmlDoc.Load(f);

            // Gives one array per language code, with one entry per root child, in document order.
            // Each child must have an attribute named after the language code, or reading .Value
            // throws NullReferenceException.
            String[][] result = new String[] { "sk", "hu", "cs", "en", "ro", "sl" }.Select(l => xmlDoc.DocumentElement.Cast<XmlNode>().Select(i => String.Format("<{0}>{1}</{0}>", i.Name, i.Attributes[l].Value)).ToArray()).ToArray();

            String.Join("\r\n", result.Select(l => String.Join("\r\n", l)));
        }
    }
}
