using System;
using System.IO;
using System.Xml.Linq;

namespace BRIRODOR.Tests
{
    /// <summary>
    /// A config folder of the body's own holds a copy of the program's config.xml that names a new
    /// database; the program creates it on its first connection, and Dispose drops it.
    /// </summary>
    sealed class TestDb : IDisposable
    {
        public readonly string Name = "brirodor_t" + Guid.NewGuid().ToString("N").Substring(0, 12);
        // The program mirrors a saved config into the common one; the test's must not stay there.
        static readonly string common = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "BRIRODOR Connect", "config.xml");
        readonly string commonBefore = File.Exists(common) ? File.ReadAllText(common) : null;

        public TestDb(string lang = null)
        {
            string home = AppFolder.NewTempDir();
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", home);
            Directory.CreateDirectory(Path.Combine(home, "BRIRODOR Connect"));
            XDocument cfg = XDocument.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "config.xml"));
            cfg.Root.Element("Database").SetAttributeValue("Name", Name);
            if (lang != null) cfg.Root.Element("Settings").SetAttributeValue("Language", lang);
            cfg.Save(Path.Combine(home, "BRIRODOR Connect", "config.xml"));
        }

        /// <summary>The first cell of a query's result, as text.</summary>
        public static string Cell(string sql) => Convert.ToString(mdlMain.GetDBData(sql, false).Rows[0][0]);

        /// <summary>The parcel number of range number nr: zero-padded, with its check digit.</summary>
        public static string Pnr(long nr) => mdlMain.ParcelNrFormat(nr + mdlMain.CreateCtrlNum(nr.ToString()));

        public void Dispose()
        {
            mdlMain.ExecOnDB("DROP DATABASE IF EXISTS " + Name, false);
            if (commonBefore != null) File.WriteAllText(common, commonBefore);
            else if (File.Exists(common)) File.Delete(common);
        }
    }
}
