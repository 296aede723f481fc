using System;
using System.Net;

namespace DRALAVIA
{
    public static class Extensions
    {
        public static string HtmlEncode(this string s)
        {
            // uses System.Net.WebUtility, which is built into .Net Framework 4.0 and later
            return WebUtility.HtmlEncode(s);
        }

        /// <summary>
        /// Does not encode. Call HtmlEncode first, or the inserted tags will be encoded too.
        /// </summary>
        public static string ConvertBreaks(this string s)
        {
            if (s != null)
            {
                // Only Environment.NewLine is matched, so a lone line feed is left alone. The
                // newline is kept after each tag.
                s = s.Replace(Environment.NewLine, "<br />" + Environment.NewLine);
            }
            return s;
        }
    }
}
