// Mestre.classes.Banco: the banks' PIX services. DadosPIX is a charge's data; PIX (Santander) and
// PIX_Banco_Brasil ask the bank's service, at the address of the setting PixBancoUrl, whether the charge
// with a transaction id (txid) has been paid: GET <PixBancoUrl>/cob/<txid> answers the charge's status,
// "CONCLUIDA" once paid. Banco do Brasil's service needs the client certificate of the setting
// PixCertificado (a .pfx file); without it oCertificado is null.
using System;
using System.IO;
using System.Net;
using System.Security.Cryptography.X509Certificates;
using System.Text.RegularExpressions;

namespace Mestre.classes.Banco
{
    public class DadosPIX
    {
        public string Cpf_cnpj;
        public string Nome;
        public decimal Valor;
        public string Chave_pix;
        public string Complemento;
        public string Solicitacao;
        public string Txtid;
    }

    public class PIX
    {
        /// <summary>1 = production, 2 = the bank's test environment.</summary>
        public int Ambiente;
        public string erro_pix = "";

        public PIX(int ambiente)
        {
            Ambiente = ambiente;
        }

        public bool ConsultarPixSantander(string txid)
        {
            return Consulta(txid, null, ref erro_pix);
        }

        /// <summary>Asks the service for the charge's status; true when it is CONCLUIDA (paid).</summary>
        internal static bool Consulta(string txid, X509Certificate2 certificado, ref string erro)
        {
            erro = "";
            try
            {
                var req = (HttpWebRequest)WebRequest.Create(Properties.Settings.Default.PixBancoUrl.TrimEnd('/') + "/cob/" + Uri.EscapeDataString(txid.Trim()));
                req.Timeout = 5000;
                if (certificado != null) req.ClientCertificates.Add(certificado);
                using (var resp = (HttpWebResponse)req.GetResponse())
                using (var leitor = new StreamReader(resp.GetResponseStream()))
                {
                    Match status = Regex.Match(leitor.ReadToEnd(), "\"status\"\\s*:\\s*\"(\\w+)\"");
                    return status.Success && status.Groups[1].Value == "CONCLUIDA";
                }
            }
            catch (WebException ex)
            {
                var resp = ex.Response as HttpWebResponse;
                erro = resp != null && resp.StatusCode == HttpStatusCode.NotFound ? "Cobrança não encontrada." : ex.Message;
                return false;
            }
        }
    }

    public class PIX_Banco_Brasil
    {
        public int Ambiente;
        public string erro_pix = "";
        public X509Certificate2 oCertificado;

        public PIX_Banco_Brasil(int ambiente)
        {
            Ambiente = ambiente;
            string arquivo = Properties.Settings.Default.PixCertificado;
            if (!string.IsNullOrEmpty(arquivo) && File.Exists(arquivo))
                oCertificado = new X509Certificate2(arquivo, Properties.Settings.Default.PixCertificadoSenha);
            else
                erro_pix = "Certificado do Banco do Brasil não encontrado.";
        }

        public bool ConsultarPixBB(string txid)
        {
            if (oCertificado == null) return false;
            return PIX.Consulta(txid, oCertificado, ref erro_pix);
        }

        public bool ConsultarPixBBPorID(string txid)
        {
            return ConsultarPixBB(txid);
        }
    }
}
