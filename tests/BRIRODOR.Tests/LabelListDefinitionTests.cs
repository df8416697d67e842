/*
 * Drives the label-list definition wizard in-process and checks the XML file it saves. The body
 * names the list, moves two fields to the printed list and one to the second list with simulated
 * double-clicks, and steps through the pages with the Next handler. It then finds the saved file
 * by its General/Name attribute and checks the field names, a width and the sort column. The file
 * is deleted in the finally block even when an assertion fails.
 */
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml;
using Xunit;

namespace BRIRODOR.Tests
{
    /// <summary>The wizard that defines a new label list (Reports\ReportN.xml).</summary>
    public class LabelListDefinitionTests
    {
        /// <summary>Double-clicks the field in a list of the wizard, which moves it to the list beside.</summary>
        static void Pick(frmCreateReport f, ListBox list, string field)
        {
            // The field's index is looked up in the list held in this list box's Tag, and that
            // index is then set as the selection of the list box itself.
            list.SelectedIndex = ((ListBox)list.Tag).Items.IndexOf(field);
            Ui.Call(f, "lsts_DoubleClick", list, null);
        }

        [Fact]
        public void NewLabelList_IsSavedAsTheNextReportFile() => AppFolder.InProgram<LabelListDefinitionTests>(nameof(NewReportBody));

        public static void NewReportBody()
        {
            var f = new frmCreateReport();
            f.Show();
            Application.DoEvents();
            f.txtName.Text = "Test list";
            Ui.Call(f, "btnNext_Click", null, null);
            Pick(f, f.lstForSelect, "ParcelNr");
            Pick(f, f.lstForSelect, "COD");
            Ui.Call(f, "btnNext_Click", null, null);
            Pick(f, f.lstForSelect1, "Consignee");
            Ui.Call(f, "btnNext_Click", null, null);

            // Single throws if no Report*.xml file, or more than one, carries the name "Test
            // list", so a file left over from an earlier run makes the test fail.
            string file = Directory.GetFiles(Path.Combine(Application.StartupPath, "Reports"), "Report*.xml").Single(x => mdlXml.GetXmlAttr("General", "Name", x, "") == "Test list");
            try
            {
                XmlDocument doc = mdlXml.OpenXmlFile(file);
                Assert.Equal(new[] { "ParcelNr", "COD" }, doc.SelectNodes("report/Fields/Field/@Name").Cast<XmlNode>().Select(a => a.Value));
                // Only the first Field node's Width is read, and it must be more than 10.
                Assert.True(int.Parse(doc.SelectSingleNode("report/Fields/Field/@Width").Value) > 10);
                Assert.Equal("Consignee", mdlXml.GetXmlAttr("Sql", "OrderBy", doc));
            }
            finally { File.Delete(file); }
        }
    }
}
