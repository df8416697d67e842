/*
 * Tests the utility helpers: wildcard patterns matched against whole file names, a binding list
 * whose visible items are filtered from a source list through a BindingSource, and zip and gzip
 * helpers. The zip and gzip helpers are checked by round trips through real files in a temporary
 * folder.
 */
using System.Collections.Generic;
using System.IO;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using BRIRODOR.Utility;
using Xunit;

namespace BRIRODOR.Tests
{
    public class UtilityTests
    {
        [Fact]
        public void Wildcard_MatchesWholeFileNamesLikeTheWatcherFilter()
        {
            var w = new Wildcard("data_?*.csv", RegexOptions.IgnoreCase);
            Assert.Matches(w, "DATA_12.CSV");
            // The ? needs exactly one character and the pattern is anchored at both ends, so an
            // empty middle, a trailing .bak and a leading prefix all fail to match, while + stays
            // a literal character.
            Assert.DoesNotMatch(w, "data_.csv");
            Assert.DoesNotMatch(w, "data_1.csv.bak");
            Assert.DoesNotMatch(w, "old_data_1.csv");
            Assert.DoesNotMatch(new Wildcard("a+b.txt", RegexOptions.None), "aab.txt");
        }

        class Item : IFilterable
        {
            public string Name;
            public bool IsMatch(string expression) => Name.Contains(expression);
        }

        [Fact]
        public void FilteredBindingList_ShowsTheMatchingSrcItemsThroughABindingSource()
        {
            var items = new FilteredBindingList<Item>();
            items.SrcItems = new List<Item> { new Item { Name = "alpha" }, new Item { Name = "beta" }, new Item { Name = "gamma" } };
            var bs = new BindingSource(items, null);

            // Item.IsMatch uses Contains, so "ta" keeps only beta; "a" then shows all three items,
            // which puts alpha at index 0.
            bs.Filter = "ta";
            Assert.Equal(new[] { "beta" }, GetNames(items));
            bs.Filter = "a";
            // Removing through the filtered view also drops alpha from SrcItems, leaving two.
            items.Remove(items[0]);
            Assert.Equal(2, items.SrcItems.Count);
            bs.RemoveFilter();
            Assert.Equal(new[] { "beta", "gamma" }, GetNames(items));
        }

        static string[] GetNames(IEnumerable<Item> items) => new List<Item>(items).ConvertAll(i => i.Name).ToArray();

        [Fact]
        public void ZipUtil_ZipsAFileAndUnpacksGzip()
        {
            string dir = AppFolder.NewTempDir();
            string xml = Path.Combine(dir, "data.xml");
            File.WriteAllText(xml, "<DTU/>");
            Assert.True(ZipUtil.ZipFile(xml, Path.Combine(dir, "data.zip")));
            System.IO.Compression.ZipFile.ExtractToDirectory(Path.Combine(dir, "data.zip"), Path.Combine(dir, "out"));
            Assert.Equal("<DTU/>", File.ReadAllText(Path.Combine(dir, "out", "data.xml")));

            string gz = Path.Combine(dir, "update.xml.gz");
            // With the last argument true, a successful unpack removes the .gz file; a plain XML
            // input returns false and stays on disk.
            CompressionExtension.CompressJson(new[] { 1, 2 }, gz);
            Assert.True(ZipUtil.Decompress(gz, Path.Combine(dir, "update.xml"), true));
            Assert.Equal("[1,2]", File.ReadAllText(Path.Combine(dir, "update.xml")));
            Assert.False(File.Exists(gz));

            Assert.False(ZipUtil.Decompress(xml, Path.Combine(dir, "bad.xml"), true));
            Assert.True(File.Exists(xml));
            Directory.Delete(dir, true);
        }
    }
}
