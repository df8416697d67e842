/*
 * Reduces a string to lowercase ASCII letters and digits by stripping accents and dropping every
 * other character.
 */
using System.Globalization;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;

namespace System
{
    public static class StringTool
    {
        public static string RemoveDiacritics(this string source)
        {
            // ToLower uses the current culture. Example: "Città 5!" becomes "citta5"; null returns
            // null.
            return source == null ? source : new string((from c in source.ToLower().Normalize(NormalizationForm.FormD)
                where CharUnicodeInfo.GetUnicodeCategory(c) != UnicodeCategory.NonSpacingMark &&
                      MatchRegex.IsMatch(c.ToString())
                select c).ToArray());
        }

        private static readonly Regex MatchRegex = new Regex("[a-z0-9]");
    }
}
