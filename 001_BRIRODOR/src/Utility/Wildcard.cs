using System.Text.RegularExpressions;

namespace BRIRODOR.Utility
{
    /// <summary>
    /// A file name pattern as FileSystemWatcher.Filter takes it: * for any run of characters, ? for one,
    /// matched against the whole name.
    /// </summary>
    public class Wildcard : Regex
    {
        public Wildcard(string pattern, RegexOptions options)
            : base("^" + Regex.Escape(pattern).Replace(@"\*", ".*").Replace(@"\?", ".") + "$", options)
        {
        }
    }
}
