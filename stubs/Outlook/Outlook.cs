// Stand-in for Microsoft.Office.Interop.Outlook (Application, NameSpace, MailItem, OlItemType):
// Outlook is a host program, so MailItem.Send writes the message with its attachments as a .eml
// file into the folder named by the OUTLOOK_STANDIN_DIR environment variable, else
// <temp>/CitizenServ.Outlook, sent from the logged-on profile. Only the members the Client calls.
using System;
using System.Collections.Generic;
using System.IO;
using System.Net.Mail;

namespace Microsoft.Office.Interop.Outlook
{
    public enum OlItemType { olMailItem = 0 }
    public enum OlImportance { olImportanceLow = 0, olImportanceNormal = 1, olImportanceHigh = 2 }

    public class Application
    {
        internal string Profile = "Outlook";
        /// <summary>
        /// The namespace type is ignored here; Outlook accepts only "MAPI".
        /// </summary>
        public NameSpace GetNamespace(string Type) => new NameSpace(this);
        public object CreateItem(OlItemType ItemType) => new MailItem(this);
    }

    public class NameSpace
    {
        readonly Application app;
        internal NameSpace(Application app) { this.app = app; }
        /// <summary>
        /// Password, ShowDialog and NewSession are ignored and no profile is opened, unlike
        /// Outlook; a non-empty Profile only names the sender.
        /// </summary>
        public void Logon(object Profile = null, object Password = null, object ShowDialog = null, object NewSession = null)
        {
            if (Profile is string p && p != "") app.Profile = p;
        }
    }

    public class Attachments
    {
        internal readonly List<string> Files = new List<string>();
        /// <summary>
        /// Type, Position and DisplayName are ignored; only the source path is kept.
        /// </summary>
        public void Add(object Source, object Type = null, object Position = null, object DisplayName = null) => Files.Add(Convert.ToString(Source));
    }

    public class MailItem
    {
        readonly Application app;
        internal MailItem(Application app) { this.app = app; }
        public string To { get; set; } = "";
        public string CC { get; set; } = "";
        public string Subject { get; set; } = "";
        public string Body { get; set; } = "";
        public Attachments Attachments { get; } = new Attachments();
        public OlImportance Importance { get; set; } = OlImportance.olImportanceNormal;

        public void Send()
        {
            var dir = Environment.GetEnvironmentVariable("OUTLOOK_STANDIN_DIR");
            if (string.IsNullOrEmpty(dir)) dir = Path.Combine(Path.GetTempPath(), "CitizenServ.Outlook");
            Directory.CreateDirectory(dir);
            using (var msg = new MailMessage { From = new MailAddress("outlook@localhost", app.Profile), Subject = Subject, Body = Body })
            using (var smtp = new SmtpClient { DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory, PickupDirectoryLocation = dir })
            {
                foreach (var a in (To ?? "").Split(',', ';')) if (a.Trim() != "") msg.To.Add(a.Trim());
                foreach (var a in (CC ?? "").Split(',', ';')) if (a.Trim() != "") msg.CC.Add(a.Trim());
                foreach (var f in Attachments.Files) msg.Attachments.Add(new Attachment(f));
                msg.Priority = Importance == OlImportance.olImportanceHigh ? MailPriority.High : Importance == OlImportance.olImportanceLow ? MailPriority.Low : MailPriority.Normal;
                smtp.Send(msg);
            }
        }
    }
}
