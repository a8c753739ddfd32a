// Stand-in for CDO (CDO.Message, CDO.Configuration, CdoSendUsing) and the ADODB.Fields its
// configuration holds: Message.Send sends the mail with System.Net.Mail to the SMTP server, port,
// SSL setting and credentials named by the configuration's fields (the field names of the
// http://schemas.microsoft.com/cdo/configuration/ schema). With cdoSendUsingPickup and a
// smtpserverpickupdirectory field the mail is written to that folder instead; with no pickup
// folder (there is no local SMTP service here) it goes to the server. Only the members the Client
// calls.
using System;
using System.Collections.Generic;
using System.Net;
using System.Net.Mail;

namespace ADODB
{
    public class Field
    {
        public string Name { get; internal set; }
        public object Value { get; set; }
    }

    public class Fields
    {
        readonly Dictionary<string, Field> items = new Dictionary<string, Field>(StringComparer.OrdinalIgnoreCase);
        public Field this[string name] => items.TryGetValue(name, out var f) ? f : items[name] = new Field { Name = name };
        public int Count => items.Count;
        /// Values take effect as they are set; Update only ends the editing as ADO requires.
        public void Update() { }
    }
}

namespace CDO
{
    public enum CdoSendUsing { cdoSendUsingPickup = 1, cdoSendUsingPort = 2 }
    public enum CdoImportanceValues { cdoLow = 0, cdoNormal = 1, cdoHigh = 2 }

    public class Configuration
    {
        public ADODB.Fields Fields { get; } = new ADODB.Fields();
    }

    public class Message
    {
        const string Schema = "http://schemas.microsoft.com/cdo/configuration/";
        readonly List<string> attachments = new List<string>();

        public Configuration Configuration { get; set; } = new Configuration();
        /// The message's own fields; urn:schemas:httpmail:importance sets the mail's priority.
        public ADODB.Fields Fields { get; } = new ADODB.Fields();
        public string From { get; set; } = "";
        public string To { get; set; } = "";
        public string CC { get; set; } = "";
        public string Subject { get; set; } = "";
        public string TextBody { get; set; } = "";

        public void AddAttachment(string URL, string UserName = "", string Password = "") => attachments.Add(URL);

        public void Send()
        {
            string F(string name) => Convert.ToString(Configuration.Fields[Schema + name].Value) ?? "";
            using (var msg = new MailMessage { From = new MailAddress(From), Subject = Subject, Body = TextBody })
            using (var smtp = new SmtpClient(F("smtpserver"), int.TryParse(F("smtpserverport"), out var port) ? port : 25))
            {
                foreach (var a in (To ?? "").Split(',', ';')) if (a.Trim() != "") msg.To.Add(a.Trim());
                foreach (var a in (CC ?? "").Split(',', ';')) if (a.Trim() != "") msg.CC.Add(a.Trim());
                foreach (var a in attachments) msg.Attachments.Add(new Attachment(a));
                var importance = Fields["urn:schemas:httpmail:importance"].Value;
                if (importance != null)
                    msg.Priority = (CdoImportanceValues)Convert.ToInt32(importance) switch
                    {
                        CdoImportanceValues.cdoHigh => MailPriority.High,
                        CdoImportanceValues.cdoLow => MailPriority.Low,
                        _ => MailPriority.Normal
                    };
                var pickup = F("smtpserverpickupdirectory");
                var sendUsing = Configuration.Fields[Schema + "sendusing"].Value;
                if (sendUsing != null && Convert.ToInt32(sendUsing) == (int)CdoSendUsing.cdoSendUsingPickup && pickup != "")
                {
                    smtp.DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory;
                    smtp.PickupDirectoryLocation = pickup;
                }
                smtp.EnableSsl = F("smtpusessl") == "1" || F("smtpusessl").Equals("true", StringComparison.OrdinalIgnoreCase);
                if (F("smtpauthenticate") == "1") smtp.Credentials = new NetworkCredential(F("sendusername"), F("sendpassword"));
                smtp.Send(msg);
            }
        }
    }
}
