// The cash desk Fa_10_10, opened by Ge_00_00: an order taken in two payments (a credit card in two
// instalments through Fa_10_11, cash with change through Fa_10_11_1), written to caixa_movimento and the
// ledger; and the rules it rests on: the instalment split, the change, the taxes.
using System;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using Mestre.classes;
using Xunit;

namespace Screens.Tests
{
    /// <summary>
    /// Drives the cash desk Fa_10_10 as a cashier would, by calling its event handlers by name with
    /// Tela.Chama on the screen and on the payment dialogs it opens. Tela.AoAbrir is state shared
    /// between steps: before each payment click it is set to fill and save the dialog that click
    /// opens, and it is set back to null afterwards so later forms are left alone. Screen work runs
    /// inside Tela.Executa, mostly followed by Tela.Processa before labels or Tela.UltimaMensagem
    /// are read. The database is checked only after the screen is closed in the finally block.
    /// </summary>
    [Collection("Telas")]
    public class CaixaTests
    {
        /// <summary>
        /// Used only for direct SQL reads that check what the screens wrote.
        /// </summary>
        private readonly comandos_sql sql = new comandos_sql();

        /// <summary>Clicks the value cell of the payment type's row, as the cashier does.</summary>
        private static void ClicaPagamento(financeiro.Fa_10_10 caixa, int tipo)
        {
            // First throws if no row has that tipo, so a missing payment type fails at the click.
            // The test uses 3 for the credit card and 1 for cash.
            DataGridViewRow linha = caixa.grid_pagamentos.Rows.Cast<DataGridViewRow>().First(r => Convert.ToInt32(r.Cells["tipo"].Value) == tipo);
            caixa.grid_pagamentos.CurrentCell = linha.Cells["valor"];
            // The event args carry the valor column index and the row index, the same pair a real
            // click on that cell gives. CurrentCell is set first so it matches the clicked cell.
            Tela.Chama(caixa, "grid_pagamentos_CellContentClick", caixa.grid_pagamentos, new DataGridViewCellEventArgs(caixa.valor.Index, linha.Index));
        }

        [Fact]
        public void Fa_10_10_recebe_o_pedido_em_cartao_parcelado_e_dinheiro_com_troco()
        {
            // The Retrato block encloses the database assertions at the end as well as the screen
            // work.
            using (new Retrato(new[] { "caixa_movimento", "corrente", "contrapartida" }, "pedido WHERE pedido = 1005", "empresa_parametro WHERE item = 19"))
            {
                Tela.LimpaMensagens();
                var caixa = (financeiro.Fa_10_10)Tela.Executa(() => Principal.Abre().AbrirPrograma("Fa_10_10"));
                Tela.Processa();
                try
                {
                    Tela.Executa(() =>
                    {
                        Button registro = caixa.group_caixas.Controls.OfType<Button>().First(b => b.Text == "CAIXA 01");
                        Tela.Chama(caixa, "btn_caixa_Click", registro, EventArgs.Empty);
                        caixa.txt_pedido.Text = "9999";
                        Tela.Chama(caixa, "txt_pedido_Validating", caixa.txt_pedido, new System.ComponentModel.CancelEventArgs());
                    });
                    Tela.Processa();
                    Assert.Equal("Pedido não encontrado!", Tela.UltimaMensagem());
                    // The unknown order is refused, yet Caixa_id already holds 2, the id of the
                    // CAIXA 01 register button chosen just before.
                    Assert.Equal(2, caixa.Caixa_id);

                    Tela.Executa(() =>
                    {
                        caixa.txt_pedido.Text = "1005";
                        Tela.Chama(caixa, "txt_pedido_Validating", caixa.txt_pedido, new System.ComponentModel.CancelEventArgs());
                    });
                    Tela.Processa();
                    Assert.Equal("ABERTO", caixa.btn_situacao.Text);
                    // Order 1005 totals 210,00 and nothing is paid yet, so the difference equals
                    // the total.
                    Assert.Equal(new[] { "210,00", "210,00" }, new[] { caixa.lblTotal.Text, caixa.lblValorDiferenca.Text });
                    // Loading the order sets em_uso in the database. The final check expects this
                    // flag cleared once the order is finished.
                    Assert.True(Convert.ToBoolean(sql.RetornaDataSet("SELECT em_uso FROM pedido WHERE pedido = 1005").Tables[0].Rows[0][0]));

                    // Credit card: 100,00 in two instalments 30 days apart.
                    Tela.AoAbrir = f =>
                    {
                        ((TextBox)Tela.Campo(f, "txtValor")).Text = "100,00";
                        ((RadioButton)Tela.Campo(f, "radioParcelas")).Checked = true;
                        ((MaskedTextBox)Tela.Campo(f, "txtCondicao")).Text = "2";
                        ((MaskedTextBox)Tela.Campo(f, "txtIntervalo")).Text = "30";
                        // btn_gerar_Click builds the instalments before btn_salvar_Click saves
                        // them. The movement rows below show two of 50,00, due at 30 and 60 days.
                        Tela.Chama(f, "btn_gerar_Click", f, EventArgs.Empty);
                        Tela.Chama(f, "btn_salvar_Click", f, EventArgs.Empty);
                    };
                    Tela.Executa(() => ClicaPagamento(caixa, 3));
                    Tela.Processa();
                    // 210,00 - 100,00 = 110,00 still to pay.
                    Assert.Equal("110,00", caixa.lblValorDiferenca.Text);

                    // Cleared so that no form opened while finishing gets the card dialog's
                    // handler.
                    Tela.AoAbrir = null;
                    Tela.LimpaMensagens();
                    Tela.Executa(() => Tela.Chama(caixa, "btn_finalizar_Click", caixa, EventArgs.Empty));
                    // Finishing with 100,00 of 210,00 paid is refused, and the message quotes both
                    // sums. Here the message is read without a Processa.
                    Assert.Equal("A soma dos pagamentos (100,00) não confere com o total do pedido (210,00)!", Tela.UltimaMensagem());

                    // Cash: 150,00 received for the 110,00 left.
                    string troco = null;
                    Tela.AoAbrir = f =>
                    {
                        ((TextBox)Tela.Campo(f, "txtValorRecebido")).Text = "150,00";
                        // Read after the received amount is set but before saving: 150,00 - 110,00
                        // = 40,00 of change.
                        troco = ((Label)Tela.Campo(f, "lblTroco")).Text;
                        Tela.Chama(f, "btn_salvar_Click", f, EventArgs.Empty);
                    };
                    Tela.Executa(() => ClicaPagamento(caixa, 1));
                    Tela.Processa();
                    Assert.Equal("40,00", troco);
                    Assert.Equal("0,00", caixa.lblValorDiferenca.Text);

                    Tela.AoAbrir = null;
                    Tela.Executa(() => Tela.Chama(caixa, "btn_finalizar_Click", caixa, EventArgs.Empty));
                    Tela.Processa();
                    Assert.Equal("Financeiro do pedido 1005 gravado!", Tela.UltimaMensagem());
                }
                finally
                {
                    Tela.AoAbrir = null;
                    // Closes the screen even when an assertion has failed; the screen may already
                    // be disposed.
                    Tela.Executa(() => { if (!caixa.IsDisposed) caixa.Close(); });
                }

                DataTable mov = sql.RetornaDataSet("SELECT tipo, valor, vencimento, caixa_id, auxiliar, parcela, parcelas, nrocomum FROM caixa_movimento WHERE pedido = 1005 ORDER BY tipo, parcela").Tables[0];
                // Ordered by tipo and then parcela, the cash row comes first: 110 on account 1001
                // as 1/1. The card's two rows of 50 on account 1201 follow as 1/2 and 2/2, all on
                // register 2.
                Assert.Equal(new[] { "1 110 2 1001 1/1", "3 50 2 1201 1/2", "3 50 2 1201 2/2" },
                    mov.Rows.Cast<DataRow>().Select(r => $"{r["tipo"]} {r["valor"]} {r["caixa_id"]} {r["auxiliar"]} {r["parcela"]}/{r["parcelas"]}"));
                // Cash falls due today. The card instalments fall at 30 and 60 days, the 30-day
                // interval applied once per instalment.
                Assert.Equal(new[] { DateTime.Today, DateTime.Today.AddDays(30), DateTime.Today.AddDays(60) }, mov.Rows.Cast<DataRow>().Select(r => (DateTime)r["vencimento"]));
                DataTable razao = sql.RetornaDataSet("SELECT auxiliar_conta, valor, contra FROM corrente WHERE pedido = 1005 ORDER BY numero").Tables[0];
                // Each payment is one ledger pair: its amount on the payment account and the
                // negative on 3101, marked contra. The card is one entry of 100 although it has
                // two instalments.
                Assert.Equal(new[] { "1001 110 False", "3101 -110 True", "1201 100 False", "3101 -100 True" },
                    razao.Rows.Cast<DataRow>().Select(r => $"{r["auxiliar_conta"]} {r["valor"]} {r["contra"]}"));
                // Four contrapartida rows share the postings of the four ledger rows.
                Assert.Equal(4, sql.RetornaScalar("SELECT count(*) FROM contrapartida WHERE nrocomum IN (SELECT nrocomum FROM corrente WHERE pedido = 1005)"));
                DataRow pedido = sql.RetornaDataSet("SELECT em_uso, caixa FROM pedido WHERE pedido = 1005").Tables[0].Rows[0];
                // Once finished, the order is released (em_uso false) and tied to register 2.
                Assert.Equal(new object[] { false, 2 }, new[] { pedido["em_uso"], pedido["caixa"] });
            }
        }
    
        /// <summary>
        /// Sets the date to tomorrow, when CAIXA 01 is not open, so the button's Tag reads
        /// nao_aberto and clicking it asks whether to open it. The AoAbrir handler then clicks
        /// btnAbrir_Click on the form that opens.
        /// </summary>
        [Fact]
        public void Fa_10_10_oferece_abrir_o_caixa_nao_aberto_no_dia_pelo_Fa_11_00()
        {
            using (new Retrato(new[] { "caixa" }))
            {
                Tela.LimpaMensagens();
                var caixa = (financeiro.Fa_10_10)Tela.Executa(() => Principal.Abre().AbrirPrograma("Fa_10_10"));
                Tela.Processa();
                try
                {
                    Tela.AoAbrir = f => Tela.Chama(f, "btnAbrir_Click", f, EventArgs.Empty);
                    Tela.Executa(() =>
                    {
                        caixa.date_caixa.Value = DateTime.Today.AddDays(1);
                        Button registro = caixa.group_caixas.Controls.OfType<Button>().First(b => b.Text == "CAIXA 01");
                        Assert.Equal("nao_aberto", registro.Tag);
                        Tela.Chama(caixa, "btn_caixa_Click", registro, EventArgs.Empty);
                    });
                    Tela.Processa();
                    Assert.Equal("Caixa não aberto para esta data!!! Deseja abrí-lo agora?", Tela.UltimaMensagem());
                    // After opening, the register has an open row for tomorrow. The button's Tag
                    // is replaced by that row's record_id as an int.
                    long aberto = sql.RetornaScalar("SELECT record_id FROM caixa WHERE descricao = 'CAIXA 01' AND status = true AND abertura_dia = CURRENT_DATE + 1");
                    Assert.True(aberto > 0);
                    Assert.Equal((int)aberto, Tela.Executa(() => caixa.group_caixas.Controls.OfType<Button>().First(b => b.Text == "CAIXA 01").Tag));
                }
                finally
                {
                    Tela.AoAbrir = null;
                    Tela.Executa(() => { if (!caixa.IsDisposed) caixa.Close(); });
                }
            }
        }
    }
}
