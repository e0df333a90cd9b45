// A PIX payment at the cash desk: Fa_10_11 opened as Fa_10_10 opens it for type 30 shows the PIX code of
// the order; once the payer pays that code at the bank (the stand-in stubs/PixBanco), the screen's own
// polling finds the charge paid and hands the payment back to the cash desk.
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Windows.Forms;
using Mestre.classes;
using Xunit;

namespace Screens.Tests
{
    [Collection("Telas")]
    public class PixTests
    {
        private readonly comandos_sql sql = new comandos_sql();

        /// <summary>Starts the bank's PIX stand-in on the address of the setting PixBancoUrl unless it answers already.</summary>
        private static Process IniciaBanco()
        {
            var url = new Uri(Mestre.Properties.Settings.Default.PixBancoUrl);
            try { using (new TcpClient(url.Host, url.Port)) return null; } catch (SocketException) { }
            string pasta = AppDomain.CurrentDomain.BaseDirectory;
            while (!Directory.Exists(Path.Combine(pasta, "stubs"))) pasta = Path.GetDirectoryName(pasta);
            var banco = Process.Start(new ProcessStartInfo("python3", $"\"{Path.Combine(pasta, "stubs", "PixBanco", "pix_server.py")}\" --host {url.Host} --port {url.Port}") { UseShellExecute = false });
            for (int i = 0; i < 50; i++)
            {
                try { using (new TcpClient(url.Host, url.Port)) return banco; } catch (SocketException) { System.Threading.Thread.Sleep(100); }
            }
            return banco;
        }

        [Fact]
        public void Fa_10_11_recebe_o_pix_quando_o_banco_o_da_por_pago()
        {
            Process banco = IniciaBanco();
            using (new Retrato(new[] { "caixa_movimento", "corrente", "contrapartida" }, "pedido WHERE pedido = 1005", "empresa_parametro WHERE item IN (19, 109)"))
            {
                Tela.LimpaMensagens();
                var caixa = (financeiro.Fa_10_10)Tela.Executa(() => Principal.Abre().AbrirPrograma("Fa_10_10"));
                Tela.Processa();
                financeiro.Fa_10_11 pix = null;
                try
                {
                    Tela.Executa(() =>
                    {
                        Tela.Chama(caixa, "btn_caixa_Click", caixa.group_caixas.Controls.OfType<Button>().First(b => b.Text == "CAIXA 01"), EventArgs.Empty);
                        caixa.txt_pedido.Text = "1005";
                        Tela.Chama(caixa, "txt_pedido_Validating", caixa.txt_pedido, new System.ComponentModel.CancelEventArgs());
                        DataGridViewRow linha = caixa.grid_pagamentos.Rows.Cast<DataGridViewRow>().First(r => Convert.ToInt32(r.Cells["tipo"].Value) == 30);
                        caixa.grid_pagamentos.CurrentCell = linha.Cells["valor"];
                    });
                    Func<financeiro.Fa_10_11> abre = () => Tela.Executa(() =>
                    {
                        var f = new financeiro.Fa_10_11(decimal.Parse(caixa.lblValorDiferenca.Text), decimal.Parse(caixa.lblTotal.Text), "PIX", 30,
                            new dataset.dts1.caixa_movimentoDataTable(), "Fa_10_10") { complemento_info = "PEDIDO NRO 1005" };
                        f.Show();
                        return f;
                    });
                    // The first PIX of the day: the cashier chooses the account, which Enviar keeps in parameter 109;
                    // the payer does not pay and the cashier closes it.
                    pix = abre();
                    Tela.Processa();
                    Tela.Executa(() =>
                    {
                        Tela.Campo<ComboBox>(pix, "cbConta").SelectedValue = 1003;
                        Tela.Chama(pix, "botaoGrad22_Click", pix, EventArgs.Empty);
                        pix.Close();
                    });
                    // The second takes the remembered account and its key.
                    pix = abre();
                    Tela.Processa();
                    string codigo = Tela.Executa(() =>
                    {
                        Tela.Chama(pix, "botaoGrad22_Click", pix, EventArgs.Empty);
                        return Tela.Campo<TextBox>(pix, "txtQrCodePix").Text;
                    });
                    Assert.Contains("pix@empresademo.com.br", codigo);
                    Assert.Contains("PRO1005", codigo);

                    using (var web = new WebClient())
                        web.UploadString(new Uri(new Uri(Mestre.Properties.Settings.Default.PixBancoUrl), "pix"), codigo);
                    for (int i = 0; i < 200 && !Tela.Executa(() => pix.IsDisposed); i++) Tela.Processa(5);

                    Assert.Contains("Pix Recebido com sucesso!", Tela.Mensagens);
                    Assert.True(pix.IsDisposed, string.Join(" | ", Tela.Mensagens));
                    // As Fa_10_10 does once the payment dialog closes.
                    Tela.Executa(() => caixa.calcula_lancamentos());
                    Assert.Equal("0,00", caixa.lblValorDiferenca.Text);
                    Tela.Executa(() => Tela.Chama(caixa, "btn_finalizar_Click", caixa, EventArgs.Empty));
                    Assert.Equal("Financeiro do pedido 1005 gravado!", Tela.UltimaMensagem());
                    Assert.Equal(210.0, Convert.ToDouble(sql.RetornaDataSet("SELECT sum(valor) FROM caixa_movimento WHERE pedido = 1005 AND tipo = 30 AND auxiliar = 1003").Tables[0].Rows[0][0]));
                }
                finally
                {
                    Tela.Executa(() => { if (pix != null && !pix.IsDisposed) pix.Close(); if (!caixa.IsDisposed) caixa.Close(); });
                    if (banco != null) { banco.Kill(); banco.WaitForExit(); }
                }
            }
        }
    }
}
