// padrao.utilitarios: small helpers the screens call statically (text, dates, grids, printer, notice e-mail).
using System;
using System.Collections.Generic;
using System.Data;
using System.Diagnostics;
using System.Drawing.Printing;
using System.Globalization;
using System.Net;
using System.Net.Mail;
using System.Reflection;
using System.Text;
using System.Windows.Forms;
using Mestre.classes;

namespace padrao
{
    // Not static: financeiro.padrao.utilitarios derives from it, so the statics are reachable under both names.
    public class utilitarios
    {
        public static string Base64Encode(string texto)
        {
            return Convert.ToBase64String(Encoding.UTF8.GetBytes(texto ?? ""));
        }

        /// <summary>Whole intervals from inicio to fim: 'd' days, 'h' hours, 'n' minutes, 's' seconds, 'm' months, 'y' years.</summary>
        public static long dateDiff(char intervalo, DateTime inicio, DateTime fim)
        {
            switch (char.ToLower(intervalo))
            {
                case 'd': return (long)(fim.Date - inicio.Date).TotalDays;
                case 'h': return (long)(fim - inicio).TotalHours;
                case 'n': return (long)(fim - inicio).TotalMinutes;
                case 's': return (long)(fim - inicio).TotalSeconds;
                case 'm': return (fim.Year - inicio.Year) * 12 + fim.Month - inicio.Month;
                case 'y': return fim.Year - inicio.Year;
                default: throw new ArgumentException("Intervalo inválido: " + intervalo, "intervalo");
            }
        }

        /// <summary>Turns the grid's (protected) double buffering on or off, so it repaints without flicker.</summary>
        public static void DoubleBufferedGrid(DataGridView grid, bool ligado)
        {
            PropertyInfo pi = typeof(Control).GetProperty("DoubleBuffered", BindingFlags.Instance | BindingFlags.NonPublic);
            pi.SetValue(grid, ligado, null);
        }

        public static string GetDefaultPrinterName()
        {
            return new PrinterSettings().PrinterName;
        }

        public static string RemoverAcentos(string texto)
        {
            if (string.IsNullOrEmpty(texto)) return texto;
            var sb = new StringBuilder();
            foreach (char c in texto.Normalize(NormalizationForm.FormD))
                if (CharUnicodeInfo.GetUnicodeCategory(c) != UnicodeCategory.NonSpacingMark)
                    sb.Append(c);
            return sb.ToString().Normalize(NormalizationForm.FormC);
        }

        /// <summary>
        /// Sends a notice about something done in the screens (approvals, changes) with the company's mail
        /// settings, empresa_parametro item 58 "host|port|ssl|sender|password|copy", to the copy address(es)
        /// (';' list), or to the sender when there is none. A notice never stops the caller's work: when the
        /// settings are missing or sending fails it returns false.
        /// </summary>
        public static bool EnviarEmail(string assunto, string mensagem, bool html)
        {
            try
            {
                DataTable dt = new comandos_sql().RetornaDataSet(
                    "SELECT campo_string FROM empresa_parametro WHERE item = 58 AND empresa_id = @empresa",
                    new Dictionary<string, object> { { "empresa", Mestre.Properties.Settings.Default.SettingEmpresa } }).Tables[0];
                if (dt.Rows.Count == 0) return false;
                string[] v = dt.Rows[0]["campo_string"].ToString().Split('|');
                if (v.Length <= 5) return false;

                string para = string.IsNullOrEmpty(v[5].Trim()) ? v[3].Trim() : v[5].Trim();
                using (var msg = new MailMessage())
                {
                    msg.From = new MailAddress(v[3].Trim().ToLower());
                    foreach (string conta in para.Split(';'))
                        if (conta.Trim().Length > 0) msg.To.Add(conta.Trim().ToLower());
                    msg.Subject = assunto;
                    msg.Body = mensagem;
                    msg.IsBodyHtml = html;
                    var smtp = new SmtpClient(v[0].Trim());
                    if (v[1].Trim() != "") smtp.Port = Convert.ToInt32(v[1].Trim());
                    smtp.EnableSsl = Convert.ToBoolean(v[2].Trim());
                    smtp.Credentials = new NetworkCredential(v[3].Trim(), v[4].Trim());
                    smtp.Send(msg);
                }
                return true;
            }
            catch (Exception ex)
            {
                Trace.WriteLine("EnviarEmail: " + ex.Message);
                return false;
            }
        }
    }
}
