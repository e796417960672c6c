// Stands in for DevComponents DotNetBar (not to be had here): its text markup (<b>, <font>, <br/>,
// <a href>) shown as plain text, with the links kept for clicking.
using System.Collections.Generic;
using System.Text;
using System.Text.RegularExpressions;

namespace DevComponents.DotNetBar
{
    /// <summary>
    /// Strips markup to plain text: the listed tags are dropped, br and closing p or div become
    /// line breaks, and each a element is recorded as a Link over its text. For example, "&lt;a
    /// href='x'&gt;Go&lt;/a&gt;" gives "Go" with Start 0, Length 2 and HRef "x".
    /// </summary>
    public delegate void MarkupLinkClickEventHandler(object sender, MarkupLinkClickEventArgs e);

    public class MarkupLinkClickEventArgs : System.EventArgs
    {
        public MarkupLinkClickEventArgs(string href)
        {
            HRef = href;
        }

        public string HRef { get; }
    }

    internal static class Markup
    {
        static readonly Regex Tag = new Regex(@"<\s*(/?)\s*(b|i|u|br|font|a|div|span|p)\b([^>]*)>", RegexOptions.IgnoreCase);
        static readonly Regex Href = new Regex(@"href\s*=\s*[""']?([^""'\s>]+)", RegexOptions.IgnoreCase);

        /// <summary>A link found in markup: its place in the plain text and its target.</summary>
        internal struct Link
        {
            public int Start, Length;
            public string HRef;
        }

        internal static string ToPlainText(string markup)
        {
            List<Link> links;
            return ToPlainText(markup, out links);
        }

        internal static string ToPlainText(string markup, out List<Link> links)
        {
            links = new List<Link>();
            if (string.IsNullOrEmpty(markup) || markup.IndexOf('<') < 0)
                return markup;
            var sb = new StringBuilder();
            int pos = 0, linkStart = -1;
            string href = null;
            foreach (Match m in Tag.Matches(markup))
            {
                sb.Append(markup, pos, m.Index - pos);
                pos = m.Index + m.Length;
                string name = m.Groups[2].Value.ToLowerInvariant();
                bool closing = m.Groups[1].Value == "/";
                if (name == "br" || (name == "p" && closing) || (name == "div" && closing))
                    sb.Append("\r\n");
                else if (name == "a" && !closing)
                {
                    Match h = Href.Match(m.Groups[3].Value);
                    href = h.Success ? h.Groups[1].Value : "";
                    linkStart = sb.Length;
                }
                else if (name == "a" && linkStart >= 0)
                {
                    links.Add(new Link { Start = linkStart, Length = sb.Length - linkStart, HRef = href });
                    linkStart = -1;
                }
            }
            sb.Append(markup, pos, markup.Length - pos);
            return sb.ToString();
        }
    }
}
