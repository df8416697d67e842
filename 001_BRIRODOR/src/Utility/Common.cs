/*
 * Holds general helpers: removing accents from text, copying and deleting files that report or
 * swallow errors instead of throwing, opening Windows Explorer, and loose checks on values that
 * may be null or DBNull, such as database fields. The value checks treat null, DBNull and
 * whitespace-only text as empty, and IsNumeric and IsValidEmail both accept an empty value as
 * valid.
 */
using System;
using System.Globalization;
using System.Text;
using System.Linq;
using System.Text.RegularExpressions;
using System.IO;
using System.Diagnostics;

namespace BRIRODOR.Utility
{

    public static class Common
    {
        /// <summary>
        /// The part before @ is either dot-separated runs without special characters or spaces, or
        /// one quoted string. The domain is either a bracketed four-part dotted number or
        /// dot-separated labels that end in a label of two or more letters.
        /// </summary>
        private static Regex reEmailA = new Regex(@"^(([^<>()[\]\\.,;:\s@\""]+(\.[^<>()[\]\\.,;:\s@\""]+)*)|(\"".+\""))@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\])|(([a-zA-Z\-0-9]+\.)+[a-zA-Z]{2,}))$");

        public static string RemoveDiacritics(this string s)
        {
            if (s == null)
            {
                return null;
            }
            var normalizedString = "";
            try
            {
                // FormD splits each accented letter into a base letter plus combining marks, which
                // the filter below drops. Normalize throws on invalid Unicode such as a lone
                // surrogate, and that case returns null.
                normalizedString = s.Normalize(NormalizationForm.FormD);
            }
            catch
            {
                return null;
            }
            var stringBuilder = new StringBuilder();

            foreach (var c in normalizedString.Select(c => new { c, uc = CharUnicodeInfo.GetUnicodeCategory(c) })
                .Where(c => c.uc != UnicodeCategory.NonSpacingMark
                                 && c.uc != UnicodeCategory.SpacingCombiningMark
                                 && c.uc != UnicodeCategory.EnclosingMark).Select(c => c.c))
            {
                stringBuilder.Append(c);
            }
            // ł and Ł have no Unicode decomposition, so FormD leaves them whole and they are
            // mapped by hand. For example, "Żółć" becomes "Zolc".
            return stringBuilder.ToString()
                .Replace('ł', 'l')
                .Replace('Ł', 'L');
        }

        public static bool TryCopy(string src, string dst)
        {
            Exception ex;
            return TryCopy(src, dst, out ex);
        }

        public static bool TryCopy(string src, string dst, out Exception ex)
        {
            try
            {
                // Overwrites dst if it already exists; any failure is handed back through ex
                // instead of being thrown.
                File.Copy(src, dst, true);
            }
            catch (Exception excep)
            {
                ex = excep;
                return false;
            }
            ex = null;
            return true;
        }

        public static void TryKill(string fPath)
        {
            try
            {
                if (File.Exists(fPath))
                {
                    // Clears read-only and other attributes first, because File.Delete fails on a
                    // read-only file; all errors are swallowed.
                    File.SetAttributes(fPath, FileAttributes.Normal);
                    File.Delete(fPath);
                }
            }
            catch
            { }
        }

        public static void ShowExplorer(string parameter, bool select)
        {
            // Quotes are added only when the parameter neither starts nor ends with one, so a path
            // with spaces reaches Explorer as a single argument.
            if (!parameter.StartsWith("\"") && !parameter.EndsWith("\""))
            {
                parameter = "\"" + parameter + "\"";
            }
            Process process = new Process();
            if (select)
            {
                // /select opens the folder that contains the item, with the item highlighted,
                // instead of opening the item itself.
                parameter = "/select," + parameter;
            }
            Process.Start("explorer", parameter);
            process = null;
        }

        public static string NZ(object expression /*variant*/)
        {
            if (expression == DBNull.Value || expression == null)
            {
                return "";
            }
            return expression.ToString().Trim();
        }

        public static bool IsNullOrEmpty(this object value)
        {
            return value == null || value == DBNull.Value || value.ToString().Trim().Length == 0;
        }

        public static bool IsNumeric(this object value, out decimal result)
        {
            if (IsNullOrEmpty(value))
            {
                result = 0;
                return true;
            }

            // Empty values count as numeric zero. The comma becomes a dot before an
            // invariant-culture parse, so "1,5" gives 1.5, while "1,234.5" turns into "1.234.5"
            // and fails.
            return decimal.TryParse(value.ToString().Replace(",", "."), NumberStyles.Number, CultureInfo.InvariantCulture, out result);
        }

        public static bool IsValidEmail(this object value)
        {
            if (IsNullOrEmpty(value))
            {
                // An empty value counts as valid, so the check suits optional fields.
                return true;
            }
            return reEmailA.IsMatch(value.ToString());
        }
    }
}
