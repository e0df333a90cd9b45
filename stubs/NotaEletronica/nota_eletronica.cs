// Stand-in for nota.nota_eletronica, the client of the SEFAZ NF-e web service that the sales order Ge_23_23 uses to
// ask the status of an invoice (consSitNFe). The real service is on the internet and needs the company's digital
// certificate: here the request, with the access key, environment and version, is posted as XML to the address of
// the appSetting "NFeConsulta" (default http://127.0.0.1:8089/nfe/consulta, this machine), and the answer's body is
// kept in vStrXmlRetorno. No certificate is loaded; when nothing answers, vStrXmlRetorno stays empty.
using System;
using System.Configuration;
using System.Net.Http;
using System.Text;

namespace nota
{
    public class nota_eletronica
    {
        public string cVersaoDados = "4.00";
        public bool utilizar_ssl;
        public int TpEmis = 1;
        public int vAmbiente = 2;
        public int vUF;
        public string vStrXmlRetorno = "";
        public bool certificado_carregado;

        /// <summary>No certificate store here: marks that the query runs without one.</summary>
        public void pega_certificado()
        {
            certificado_carregado = false;
        }

        public void Consulta(string chave)
        {
            vStrXmlRetorno = "";
            string endereco = ConfigurationManager.AppSettings["NFeConsulta"] ?? "http://127.0.0.1:8089/nfe/consulta";
            string xml = "<consSitNFe xmlns=\"http://www.portalfiscal.inf.br/nfe\" versao=\"" + cVersaoDados + "\"><tpAmb>" + vAmbiente +
                "</tpAmb><xServ>CONSULTAR</xServ><chNFe>" + (chave ?? "").Trim() + "</chNFe></consSitNFe>";
            try
            {
                using (var cliente = new HttpClient { Timeout = TimeSpan.FromSeconds(10) })
                {
                    HttpResponseMessage resposta = cliente.PostAsync(endereco, new StringContent(xml, Encoding.UTF8, "application/xml")).Result;
                    if (resposta.IsSuccessStatusCode)
                        vStrXmlRetorno = resposta.Content.ReadAsStringAsync().Result;
                }
            }
            catch (AggregateException) { }
            catch (HttpRequestException) { }
        }
    }
}
