// Stand-in for the HTML editor control (Microsoft.ConsultingServices.HtmlEditor.HtmlEditorControl): the body
// is shown and edited as plain text in a TextBox. InnerHtml gives back the HTML it was given while the text is
// unchanged; once edited, the text is returned HTML-encoded with line breaks as <br>. No formatting tools.
using System;
using System.Net;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace Microsoft.ConsultingServices.HtmlEditor
{
    public class HtmlEditorControl : UserControl
    {
        private readonly TextBox _text = new TextBox { Multiline = true, Dock = DockStyle.Fill, ScrollBars = ScrollBars.Vertical, AcceptsReturn = true };
        private string _html = "", _shown = "";

        public HtmlEditorControl() { Controls.Add(_text); }

        public string InnerText
        {
            get => _text.Text;
            set { _text.Text = value ?? ""; _html = WebUtility.HtmlEncode(_text.Text).Replace("\r\n", "<br>"); _shown = _text.Text; }
        }

        public string InnerHtml
        {
            get => _text.Text == _shown ? _html : WebUtility.HtmlEncode(_text.Text).Replace("\r\n", "<br>").Replace("\n", "<br>");
            set
            {
                _html = value ?? "";
                string text = Regex.Replace(_html, @"\s+", " ");
                text = Regex.Replace(text, @"\s*<(br|/p|/div|/tr|/li)\b[^>]*>\s*", "\r\n", RegexOptions.IgnoreCase);
                text = Regex.Replace(text, @"<(script|style)\b.*?</\1>|<[^>]*>", "", RegexOptions.IgnoreCase);
                _text.Text = _shown = WebUtility.HtmlDecode(text).Trim();
            }
        }
    }
}
