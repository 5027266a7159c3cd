// Stand-in for the mail client's COM interop (Microsoft.Office.Interop.Outlook). There is no mail client here:
// CreateItem gives a mail draft, Display shows it in a plain window where it can be edited, and Send (there or
// from code) writes it as an .eml file into the outbox folder %TEMP%\Outbox. No account: SenderEmailAddress is empty.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Net.Mail;
using System.Windows.Forms;

namespace Microsoft.Office.Interop.Outlook
{
    public enum OlItemType { olMailItem = 0 }
    public enum OlBodyFormat { olFormatUnspecified = 0, olFormatPlain = 1 }
    public enum OlInspectorClose { olDiscard = 1 }

    public class Application
    {
        public object CreateItem(OlItemType itemType) => new MailItem();
    }

    public class Attachments : List<string>
    {
        /// <summary>
        /// Returns the path here, unlike Outlook, whose Add returns an Attachment object.
        /// </summary>
        public string Add(object source, object type = null, object position = null, object displayName = null)
        {
            string path = Convert.ToString(source);
            if (!File.Exists(path)) throw new FileNotFoundException("The attachment is not there.", path);
            base.Add(path);
            return path;
        }
    }

    public interface _MailItem
    {
        void Display(object modal = null);
        void Send();
        void Close(OlInspectorClose saveMode);
    }

    public class MailItem : _MailItem
    {
        public static string Outbox => Path.Combine(Path.GetTempPath(), "Outbox");
        public string To { get; set; }
        public string CC { get; set; }
        public string BCC { get; set; }
        public string Subject { get; set; }
        public string Body { get; set; }
        public OlBodyFormat BodyFormat { get; set; }
        public string SenderEmailAddress => "";
        public Attachments Attachments { get; } = new Attachments();

        /// <summary>
        /// Does nothing here, so saveMode is ignored and any open window stays. Outlook closes the
        /// item's window and saves or discards it.
        /// </summary>
        public void Close(OlInspectorClose saveMode) { }

        public void Send()
        {
            using (var m = new MailMessage { From = new MailAddress(Environment.UserName + "@localhost"), Subject = Subject ?? "", Body = Body ?? "" })
            {
                foreach (var (list, text) in new[] { (m.To, To), (m.CC, CC), (m.Bcc, BCC) })
                    foreach (var a in (text ?? "").Split(new[] { ';', ',' }, StringSplitOptions.RemoveEmptyEntries).Select(s => s.Trim()).Where(s => s.Length > 0)) list.Add(a);
                foreach (var path in Attachments) m.Attachments.Add(new Attachment(path));
                Directory.CreateDirectory(Outbox);
                new SmtpClient { DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory, PickupDirectoryLocation = Outbox }.Send(m);
            }
        }

        /// <summary>Shows the draft and, unless modal is False, returns when the window closes.</summary>
        public void Display(object modal = null)
        {
            var form = new Form { Text = Subject ?? "Message", Size = new Size(640, 480), StartPosition = FormStartPosition.CenterScreen };
            var grid = new TableLayoutPanel { Dock = DockStyle.Top, ColumnCount = 2, AutoSize = true };
            grid.ColumnStyles.Add(new ColumnStyle(SizeType.AutoSize)); grid.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100));
            TextBox Field(string label, string value)
            {
                var box = new TextBox { Text = value ?? "", Dock = DockStyle.Fill };
                grid.Controls.Add(new Label { Text = label, AutoSize = true, Anchor = AnchorStyles.Left }); grid.Controls.Add(box);
                return box;
            }
            var to = Field("To", To); var cc = Field("Cc", CC); var subject = Field("Subject", Subject);
            Field("Attached", string.Join("; ", Attachments.Select(Path.GetFileName))).ReadOnly = true;
            var body = new TextBox { Multiline = true, Dock = DockStyle.Fill, ScrollBars = ScrollBars.Vertical, Text = Body };
            var send = new Button { Text = "Send", Dock = DockStyle.Bottom };
            send.Click += (s, e) =>
            {
                To = to.Text; CC = cc.Text; Subject = subject.Text;
                Body = body.Text;
                try { Send(); form.Close(); } catch (Exception ex) when (ex is FormatException || ex is SmtpException || ex is IOException) { MessageBox.Show(form, ex.Message, "Not sent"); }
            };
            form.Controls.Add(body); form.Controls.Add(grid); form.Controls.Add(send);
            // A missing modal argument gives a modal window here, unlike Outlook, where Display
            // defaults to non-modal and returns at once.
            if (modal is bool b && !b) form.Show(); else form.ShowDialog();
        }
    }
}
