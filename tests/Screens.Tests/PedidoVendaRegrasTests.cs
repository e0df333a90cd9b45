// The rules the sales order Ge_23_23 rests on: freight and the order's discount shared over the items, the discount
// given item by item, the discount's percentage, the taxes of the items (Ge_79_00 / Calculos_Nota), a missing client
// refused; and the e-mail and the fiscal coupon printer reaching their stand-ins.
using System;
using System.ComponentModel;
using System.Data;
using System.IO;
using System.Linq;
using System.Threading;
using Xunit;

namespace Screens.Tests
{
    [Collection("Telas")]
    public class PedidoVendaRegrasTests
    {
        /// <summary>Ge_23_23 opened by Ge_00_00 with a new order for CLIENTE ALFA holding 100 × 1,20 and 200 × 0,60.</summary>
        private static financeiro.Ge_23_23 AbrePedido()
        {
            var tela = (financeiro.Ge_23_23)Tela.Executa(() => Principal.Abre().AbrirPrograma("Ge_23_23"));
            Tela.Processa();
            Tela.Executa(() =>
            {
                tela.btnNovoPedido.PerformClick();
                tela.txtCgc.Text = "22.333.444/0001-05";
                tela.txtCgc_Validating(tela.txtCgc, new CancelEventArgs());
                financeiro.Ge_23_24.ge_23_24.txtFiltro.Text = "";
                financeiro.Ge_23_24.ge_23_24.btnFiltrar_Click(tela, EventArgs.Empty);
                DataTable produtos = financeiro.Ge_23_24.ge_23_24.dtProdutos;
                financeiro.Ge_23_24.ge_23_24.AdicionaItem(produtos.Select("codigo = '0001'")[0], 100);
                financeiro.Ge_23_24.ge_23_24.AdicionaItem(produtos.Select("codigo = '0002'")[0], 200);
            });
            return tela;
        }

        private static void Fecha(financeiro.Ge_23_23 tela)
        {
            Tela.Executa(() => { tela.CarregaDados(); tela.Close(); financeiro.Ge_23_24.ge_23_24.Close(); });
            Tela.Processa();
        }

        private static double[] Coluna(financeiro.Ge_23_23 tela, string coluna)
        {
            return tela.dts4.pedido_item.Rows.Cast<DataRow>().Select(r => Convert.ToDouble(r[coluna])).ToArray();
        }

        [Fact]
        public void Frete_e_desconto_do_pedido_sao_rateados_pelos_itens_e_o_desconto_por_item_somado()
        {
            var tela = AbrePedido();
            try
            {
                // 10,00 of freight over items of 120,00 and 120,00; then 10,01, whose odd cent goes to the last item.
                Tela.Executa(() => tela.CalculaFrete(10, false));
                Assert.Equal(new[] { 5.0, 5.0 }, Coluna(tela, "frete"));
                Tela.Executa(() => tela.CalculaFrete(10.01, false));
                Assert.Equal(new[] { 5.0, 5.01 }, Coluna(tela, "frete"));
                Assert.Equal(new[] { "240,00", "10,01", "250,01" }, new[] { tela.lblProdutos.Text, tela.txtFrete.Text, tela.label7.Text });

                // 5% of products and freight (250,00) is 12,50.
                Tela.Executa(() =>
                {
                    tela.CalculaFrete(10, false);
                    tela.txtDescPerc.Text = "5";
                    tela.CalculaDesc();
                    tela.totalpedido();
                });
                Assert.Equal(new[] { "12,50", "237,50" }, new[] { tela.txtDesconto.Text, tela.label7.Text });

                // Discounts given item by item (item 82 = 1) make the order's discount their sum: 3,00 typed in the
                // first item's panel, within the ceiling of 10% of its 120,00.
                Tela.Executa(() =>
                {
                    tela.tipo_desconto_aplicado_parametro82 = 1;
                    tela.dts4.pedido_item.Rows[1]["desconto"] = 4.5;
                    tela.pedido_itemBindingSource.Position = 0;
                    tela.rbDescValor.Checked = true;
                    tela.txtDescValor.Text = "3,00";
                    tela.pnDesconto.Visible = true;
                    tela.panel_botoes.Enabled = false;
                    tela.btnConfirmaDesconto.PerformClick();
                });
                Assert.True(tela.panel_botoes.Enabled);
                Assert.Equal(new[] { "7,50", "3,00" }, new[] { tela.txtDesconto.Text, tela.txtDescPerc.Text });
                // Given on the whole order (item 82 = 0), the discount stays when the items change.
                Tela.Executa(() =>
                {
                    tela.tipo_desconto_aplicado_parametro82 = 0;
                    tela.txtDesconto.Text = "20,00";
                    tela.CalculaDescontoPorItem();
                });
                Assert.Equal(new[] { "20,00", "8,00" }, new[] { tela.txtDesconto.Text, tela.txtDescPerc.Text });
            }
            finally { Fecha(tela); }
        }

        [Fact]
        public void Impostos_dos_itens_pela_regra_do_cliente_cnpj_sem_cadastro_no_cliente_padrao_e_cliente_ausente_recusado()
        {
            var tela = AbrePedido();
            try
            {
                // ICMS 18% of both items, IPI 10% on the nut (120,00 of each).
                Tela.Executa(() => tela.CalcImpostos(tela.PegaIDRegra()));
                Assert.Equal(1, tela.PegaIDRegra());
                Assert.Equal(new[] { 43.2, 12.0, 0.0 }, new[] { tela.Calcular_Impostos.V_Icms_cabeca, tela.Calcular_Impostos.total_ipi_cabeca, tela.Calcular_Impostos.V_Icms_s_cabeca });

                Tela.LimpaMensagens();
                Tela.Executa(() =>
                {
                    tela.cb_clientes.SelectedIndex = -1;
                    tela.btnFechaPedido.PerformClick();
                });
                Assert.Equal("Selecione o Cliente!", Tela.UltimaMensagem());

                // A CNPJ with no client (typed twice) takes the default client, CONSUMIDOR (item 11).
                for (int i = 0; i < 2; i++)
                    Tela.Executa(() =>
                    {
                        tela.txtCgc.Text = "12.345.678/0001-00";
                        tela.txtCgc_Validating(tela.txtCgc, new CancelEventArgs());
                    });
                Assert.Equal(new object[] { "99999", 6 }, new object[] { tela.cb_clientes.SelectedValue, tela.Cliente_id });
            }
            finally { Fecha(tela); }
        }

        [Fact]
        public void Ge_23_23_avisa_a_comissao_por_email_e_abre_o_cupom_na_impressora_fiscal()
        {
            string cupom = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "cupom_daruma.txt");
            string smtp = Path.Combine(Path.GetTempPath(), "financeiro-web", "smtp.log");
            long tamanho = File.Exists(smtp) ? new FileInfo(smtp).Length : 0;
            File.Delete(cupom);
            var tela = AbrePedido();
            try
            {
                // The seller's commission changed through "Comissão" with the manager's password (comboUsuario:
                // empresa_senhas) is told by e-mail (item 58: the local SMTP catcher); a wrong password restores it.
                // As a user: into Senha, then a click on OK (the mouse moves the focus first) or Enter (tabs on).
                Tela.LimpaMensagens();
                string comissao = Tela.Executa(() => tela.txtcomissaoVendedor.Text);
                Action<string> senha = s => Tela.Executa(() =>
                {
                    tela.btn_comissao.PerformClick();
                    tela.txtcomissaoVendedor.Text = "5";
                    tela.txtSenha.Focus();
                    tela.txtSenha.Text = s;
                });
                Func<int> emails = () => File.Exists(smtp) ? File.ReadAllText(smtp).Substring((int)tamanho).Split(new[] { "To: gerencia@empresademo.com.br" }, StringSplitOptions.None).Length - 1 : 0;
                senha("errada");
                Tela.Executa(() => Tela.Clica(tela.btnOk));
                Tela.Processa();
                Assert.Equal(new[] { "Senha Incorreta!" }, Tela.Mensagens);
                Assert.Equal(double.Parse(comissao), double.Parse(Tela.Executa(() => tela.txtcomissaoVendedor.Text)));
                // One mail per approval, none at a later click into another box.
                senha("admin");
                Tela.Executa(() => Tela.Clica(tela.btnOk));
                Tela.Processa();
                Tela.Executa(() => tela.txtFrete.Focus());
                senha("admin");
                Tela.Executa(() => tela.SelectNextControl(tela.txtSenha, true, true, true, true));
                Tela.Executa(() => tela.txtFrete.Focus());
                Assert.False(tela.panelUserSenha.Visible);
                for (int i = 0; i < 50 && emails() < 2; i++)
                    Thread.Sleep(100);
                Thread.Sleep(500);
                Assert.Equal(2, emails());

                // A coupon opened on the Daruma printer (item 36) with the buyer's CPF.
                Tela.Executa(() =>
                {
                    Tela.Chama(tela, "btn_cupom_Click", tela.btn_cupom, EventArgs.Empty);
                    tela.txtCupomCpf.Text = "123.456.789-09";
                    Tela.Chama(tela, "btnEnvia_Click", tela.btnEnvia, EventArgs.Empty);
                });
                Assert.Contains("ABRE CUPOM CPF/CNPJ=123.456.789-09", File.ReadAllText(cupom));
                Assert.Equal(3, tela.Cliente_id);
                Tela.Executa(() => Tela.Chama(tela, "btnXCupom_Click", tela.btnXCupom, EventArgs.Empty));
            }
            finally { Fecha(tela); }
        }
    }
}
