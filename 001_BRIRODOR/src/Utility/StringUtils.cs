/*
 * Joins a sequence of strings with a separator, skipping null items, and the second overload first
 * passes each item through a function. Both are extension methods named ToString, which works
 * because object.ToString takes no arguments.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;

namespace BRIRODOR.Utility
{
    public static class StringUtils
    {
        public static string ToString(this IEnumerable<string> source, string glue)
        {
            if (source == null)
                return "";

            var builder = new StringBuilder();
            foreach (string i in source)
            {
                if (i == null)
                    continue;
                // Each item is followed by the glue, and the last glue is cut off below: ["a",
                // null, "b"] with ", " builds "a, b, " and returns "a, b".
                builder.Append(i + glue);
            }
            if (builder.Length == 0)
                return "";

            builder.Length -= glue.Length;
            return builder.ToString();
        }

        public static string ToString(this IEnumerable<string> source, string glue, Func<string, string> f)
        {
            if (source == null)
                return "";

            var builder = new StringBuilder();
            foreach (string i in source)
            {
                // Nulls are skipped before f runs, so f never receives null.
                if (i == null)
                    continue;
                builder.Append(f(i) + glue);
            }
            if (builder.Length == 0)
                return "";

            builder.Length -= glue.Length;
            return builder.ToString();
        }
    }
}
