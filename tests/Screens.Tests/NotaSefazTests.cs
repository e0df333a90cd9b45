// The sales order Ge_23_23, opened by Ge_00_00, asks SEFAZ (the stand-in stubs/Sefaz, through nota.nota_eletronica)
// the status of the order's NF-e that was sent (recibo_nfe) but has no protocol: an authorized note gets its
// protocol recorded when the order is loaded; a key SEFAZ doesn't know (217) has its receipt cleared.
using System;
using System.ComponentModel;
using System.Data;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using Mestre.classes;
using Xunit;

namespace Screens.Tests
{
    [Collection("Telas")]
    public class NotaSefazTests
    {
        private readonly comandos_sql sql = new comandos_sql();
        // The address nota.nota_eletronica posts to when no appSetting NFeConsulta is given, as in the tests.
        private static readonly Uri Consulta = new Uri("http://127.0.0.1:8089/nfe/consulta");

        /// <summary>Runs scripts/sefaz.sh (start or stop) of the repository.</summary>
        private static void Sefaz(string acao)
        {
            string pasta = AppDomain.CurrentDomain.BaseDirectory;
            while (!Directory.Exists(Path.Combine(pasta, "stubs"))) pasta = Path.GetDirectoryName(pasta);
            Process.Start(new ProcessStartInfo("bash", $"\"{Path.Combine(pasta, "scripts", "sefaz.sh")}\" {acao}") { UseShellExecute = false }).WaitForExit();
        }

        [Fact]
        public void Ge_23_23_grava_o_protocolo_da_nfe_autorizada_e_limpa_o_recibo_da_desconhecida()
        {
            bool iniciado = false;
            try { using (new TcpClient(Consulta.Host, Consulta.Port)) { } } catch (SocketException) { Sefaz("start"); iniciado = true; }
            const string autorizada = "35261211222333000181550010000005011000005011";
            const string desconhecida = "35261211222333000181550010000005021000005022";
            using (new Retrato(new[] { "nota", "caixa_movimento", "empresa_parametro" }, "pedido WHERE empresa_id = 1 AND pedido IN (1004, 1005)", "caixa_movimento WHERE pedido = 1004"))
            {
                // Item 47: the NF-e environment less one (1: homologation); the notes were sent (receipt) with no protocol yet.
                sql.RetornaUpdate("INSERT INTO empresa_parametro (empresa_id, item, campo_valor) VALUES (1, 47, 1)");
                sql.RetornaUpdate("INSERT INTO nota (empresa_id, nota, modelo_nota, uso, pedido, cliente_id, data_emissao, hora_saida, status, recibo_nfe, protocolo_nfe, nfe_chave_acesso) VALUES " +
                    $"(1, 501, 9, 6, 1005, 2, CURRENT_DATE, '10:30', true, '351000000000501', '', '{autorizada}'), " +
                    $"(1, 502, 9, 6, 1004, 2, CURRENT_DATE, '10:40', true, '351000000000502', '', '{desconhecida}')");
                string protocolo;
                using (var web = new WebClient())
                    protocolo = System.Text.RegularExpressions.Regex.Match(web.UploadString(new Uri(Consulta, "autorizar"), autorizada), "\"nProt\": *\"(\\d+)\"").Groups[1].Value;

                var principal = Principal.Abre();
                Tela.LimpaMensagens();
                var tela = (financeiro.Ge_23_23)Tela.Executa(() => principal.AbrirPrograma("Ge_23_23"));
                Tela.Processa();
                try
                {
                    foreach (string pedido in new[] { "1005", "1004" })
                    {
                        Tela.Executa(() =>
                        {
                            tela.btnNovoPedido.PerformClick();
                            tela.txtPedido.Text = pedido;
                            tela.txtPedido_Validating(tela.txtPedido, new CancelEventArgs());
                        });
                        Tela.Processa();
                    }
                    DataTable notas = sql.RetornaDataSet("SELECT nota, recibo_nfe, protocolo_nfe, resposta_situacao, nfe_chave_acesso FROM nota WHERE empresa_id = 1 AND nota IN (501, 502) ORDER BY nota").Tables[0];
                    Assert.NotEmpty(protocolo);
                    Assert.Equal(new object[] { "351000000000501", protocolo, "Autorizado o uso da NF-e", autorizada }, notas.Rows[0].ItemArray.Skip(1));
                    Assert.Equal(new object[] { "", "", "", desconhecida }, notas.Rows[1].ItemArray.Skip(1));
                }
                finally
                {
                    Tela.Executa(() => { if (!tela.IsDisposed) tela.Close(); });
                    Tela.Processa();
                    if (iniciado) Sefaz("stop");
                }
            }
        }
    }
}
