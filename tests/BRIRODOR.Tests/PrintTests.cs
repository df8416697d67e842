using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace BRIRODOR.Tests
{
    /// <summary>
    /// Labels and test pages go to the default printer, CUPS's cups-pdf queue (scripts/services.sh),
    /// which writes each job as a PDF into ~/PDF.
    /// </summary>
    public class PrintTests
    {
        [Fact]
        public void TestPage_SavesTheMovedOffsetsAndPrintsAtThem() => AppFolder.InProgram<PrintTests>(nameof(TestPageBody));

        public static void TestPageBody()
        {
            using (new TestDb())
            using (var f = new frmPrintingTestPage())
            {
                f.Show();
                Application.DoEvents();
                DateTime since = DateTime.Now.AddSeconds(-1);
                // A drag begun after the nudges, the pointer not yet moved, keeps them.
                var still = new MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0);
                foreach (string handler in new[] { "pctRight_MouseUp", "pctDown_MouseUp", "pctPreview_MouseDown", "pctPreview_MouseMove", "btnAgain_Click" })
                    typeof(frmPrintingTestPage).GetMethod(handler, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(f, new object[] { null, handler.StartsWith("pctPreview") ? still : null });

                Assert.Equal("-1", mdlXml.GetXmlAttr("CustPrinter", "X", "", ""));
                Assert.Equal("-1", mdlXml.GetXmlAttr("CustPrinter", "Y", "", ""));
                WaitPdfText(since, "Test page");
            }
        }

        /// <summary>The text of the first PDF written since then that holds expected; fails after 60 s.</summary>
        internal static string WaitPdfText(DateTime since, string expected)
        {
            string dir = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF");
            for (int i = 0; i < 120; i++, Thread.Sleep(500))
                foreach (string pdf in Directory.Exists(dir) ? Directory.GetFiles(dir, "*.pdf") : new string[0])
                {
                    if (File.GetLastWriteTime(pdf) < since) continue;
                    var psi = new ProcessStartInfo("pdftotext", "\"" + pdf + "\" -") { UseShellExecute = false, RedirectStandardOutput = true };
                    using (var p = Process.Start(psi))
                    {
                        string text = p.StandardOutput.ReadToEnd();
                        p.WaitForExit();
                        if (text.Contains(expected)) return text;
                    }
                }
            throw new Xunit.Sdk.XunitException("no PDF with \"" + expected + "\" in " + dir);
        }
    }
}
