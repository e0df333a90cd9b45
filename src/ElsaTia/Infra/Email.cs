/*
 * Sends one email over SMTP and reports the outcome as true or false instead of throwing. The
 * server, SSL flag and login come from application settings. The message is always marked high
 * priority, and its body is the StringBuilder's text, sent as HTML when _formato is true.
 */
namespace ElsaTia.Infra
{
    using System;
    using System.Configuration;
    using System.Net;
    using System.Net.Mail;
    using System.Text;

    public static class Email
    {
        public static bool EnviaEmail(string _assunto, string _de, string _para, bool _formato, StringBuilder _msg)
        {
            MailMessage objMail = null;
            SmtpClient SmtpMail = null;
            int i = 0;
            int total = 0;

            try
            {
                objMail = new MailMessage();
                objMail.From = new MailAddress(_de);
                //--------------------------------------
                //	Adiciona Destinátarios
                //--------------------------------------
                string[] email = _para.Split(';');
                // GetUpperBound gives the last index, so the loop is inclusive. For example, "a;
                // b" splits into two entries, total is 1, and both are added after trimming. An
                // empty entry, such as one left by a trailing ';', makes To.Add throw, and the
                // method then returns false.
                total = email.GetUpperBound(0);
                for (i = 0; i <= total; i++)
                {
                    objMail.To.Add(email[i].Trim());
                }
                objMail.Subject = _assunto;
                objMail.Priority = System.Net.Mail.MailPriority.High;
                objMail.IsBodyHtml = _formato;
                objMail.Body = _msg.ToString();

                SmtpMail = new SmtpClient(ConfigurationManager.AppSettings["smtpServer"]);
                // A missing SSL setting converts to false.
                SmtpMail.EnableSsl = Convert.ToBoolean(ConfigurationManager.AppSettings["SSL"]);
                SmtpMail.Credentials = new NetworkCredential(ConfigurationManager.AppSettings["LoginEmail"], ConfigurationManager.AppSettings["SenhaEmail"]);
                SmtpMail.Send(objMail);
                return true;
            }
            catch (Exception)
            {
                // Any failure, from a malformed address to the send itself, ends here, so callers
                // only ever see false.
                return false;
            }
            finally
            {
                objMail = null;
            }
        }
    }
}
