// Fi_04_00 (find settlements or titles and reverse them), opened from Ge_00_00 as the menu opens it.
using System;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using Mestre.classes;
using Xunit;

namespace Screens.Tests
{
    /// <summary>
    /// Reverses settlements on Fi_04_00, then checks titulos, corrente and centro_custo_m. A search
    /// is set up by ticking rb_filtros and calling rb_periodo_Click, giving a title number or a
    /// complemento text, and calling btn_pesquisar_Click. Results land in dt_baixas, where rows are
    /// ticked and reversed through btn_estornar_Click or Estornar. The cases are a full settlement,
    /// a partial one with interest, and two titles reversed in one run, one carrying a cost-centre
    /// entry.
    /// </summary>
    [Collection("Telas")]
    public class EstornoTests
    {
        private readonly comandos_sql sql = new comandos_sql();

        [Fact]
        public void Fi_04_00_estorna_a_baixa_do_titulo_e_reabre_o_titulo()
        {
            // Title 5000 (record 1, 400,00) was settled into the bank by posting 13.
            // 5101 (record 101), settled in part by posting 103, is marked as imported (IMP.): a search for 5000 leaves it out.
            using (new Retrato(new string[0], "titulos WHERE record_id IN (1, 101)", "corrente WHERE nrocomum = 13", "caixa_movimento WHERE numero = 13"))
            {
                sql.RetornaUpdate("UPDATE titulos SET complemento = 'IMP. NF 310' WHERE record_id = 101");
                Tela.LimpaMensagens();
                var tela = (financeiro.Fi_04_00)Tela.Executa(() => Principal.Abre().AbrirPrograma("Fi_04_00"));
                Tela.Processa();
                try
                {
                    Tela.Executa(() =>
                    {
                        tela.rb_filtros.Checked = true;
                        tela.rb_periodo_Click(tela.rb_filtros, EventArgs.Empty);
                        tela.btn_pesquisar_Click(tela, EventArgs.Empty);
                    });
                    Tela.Processa();
                    // A filtered search with no title number is refused and leaves the grid empty.
                    Assert.Equal("Digite o número do título!", Tela.UltimaMensagem());
                    Assert.Equal(0, tela.dt_baixas.Rows.Count);

                    Tela.Executa(() =>
                    {
                        tela.txt_numero_titulo.textbox_help.Text = "5000";
                        tela.btn_pesquisar_Click(tela, EventArgs.Empty);
                    });
                    Tela.Processa();
                    // Title 5000 comes back alone, at 400,00.
                    Assert.Equal(1, tela.dt_baixas.Rows.Count);
                    Assert.Equal(400.0, Convert.ToDouble(tela.dt_baixas.Rows[0]["total"]));

                    Tela.Executa(() =>
                    {
                        tela.ck_selecionar.Checked = true;
                        // Ticking ck_selecionar and calling its click handler marks the rows
                        // before the reversal.
                        tela.ck_selecionar_Click(tela, EventArgs.Empty);
                        Tela.Chama(tela, "btn_estornar_Click", tela, EventArgs.Empty);
                    });
                    Tela.Processa();

                    DataRow titulo = sql.RetornaDataSet("SELECT saldo, baixas FROM titulos WHERE record_id = 1").Tables[0].Rows[0];
                    // All 400,00 is back in the balance, and the settlement count returns to 0. No
                    // posting-13 ledger row stays active, and the grid is emptied.
                    Assert.Equal(400m, Convert.ToDecimal(titulo["saldo"]));
                    Assert.Equal(0, Convert.ToInt32(titulo["baixas"]));
                    Assert.Equal(0L, sql.RetornaScalar("SELECT count(*) FROM corrente WHERE nrocomum = 13 AND situacao = true"));
                    Assert.Equal(0, tela.dt_baixas.Rows.Count);
                }
                finally
                {
                    Tela.Executa(() => { if (!tela.IsDisposed) tela.Close(); });
                }
            }
        }
            [Fact]
        public void Fi_04_00_estorno_de_baixa_com_juros_devolve_ao_titulo_so_o_valor_baixado()
        {
            // 5101 (record 101): 100,00 of its 300,00 received with 2,00 of interest into the cash account (posting 103).
            using (new Retrato(new string[0], "titulos WHERE record_id = 101", "corrente WHERE nrocomum = 103", "caixa_movimento WHERE numero = 103"))
            {
                Tela.LimpaMensagens();
                var tela = (financeiro.Fi_04_00)Tela.Executa(() => Principal.Abre().AbrirPrograma("Fi_04_00"));
                Tela.Processa();
                try
                {
                    Tela.Executa(() =>
                    {
                        tela.rb_filtros.Checked = true;
                        tela.rb_periodo_Click(tela.rb_filtros, EventArgs.Empty);
                        tela.txt_numero_titulo.textbox_help.Text = "5101";
                        tela.btn_pesquisar_Click(tela, EventArgs.Empty);
                    });
                    DataRow baixa = tela.dt_baixas.Rows.Cast<DataRow>().Single();
                    // 100,00 settled plus 2,00 of interest make the 102,00 total.
                    Assert.Equal(new[] { 100.0, 2.0, 102.0 }, new[] { "valor_baixado", "juro_demonstrativo", "total" }.Select(c => Convert.ToDouble(baixa[c])));
                    // lbl_bx_parcial shows 1 for this partial settlement.
                    Assert.Equal("1", tela.lbl_bx_parcial.Text);

                    Tela.Executa(() =>
                    {
                        baixa["selecionado"] = true;
                        tela.Estornar();
                    });
                    Tela.Processa();

                    DataRow titulo = sql.RetornaDataSet("SELECT saldo, baixas FROM titulos WHERE record_id = 101").Tables[0].Rows[0];
                    // Only the 100,00 settled goes back: 200,00 open + 100,00 = 300,00, not
                    // 302,00.
                    Assert.Equal(300m, Convert.ToDecimal(titulo["saldo"]));
                    Assert.Equal(0, Convert.ToInt32(titulo["baixas"]));
                    DataRow caixa = sql.RetornaDataSet("SELECT valor, situacao FROM corrente WHERE numero = 103").Tables[0].Rows[0];
                    // Posting 103 is zeroed and made inactive, and posting 104 is inactive as
                    // well.
                    Assert.Equal(0m, Convert.ToDecimal(caixa["valor"]));
                    Assert.False((bool)caixa["situacao"]);
                    Assert.False((bool)sql.RetornaDataSet("SELECT situacao FROM corrente WHERE numero = 104").Tables[0].Rows[0][0]);
                }
                finally
                {
                    Tela.Executa(() => { if (!tela.IsDisposed) tela.Close(); });
                }
            }
        }

        [Fact]
        public void Fi_04_00_estorno_de_varios_titulos_abate_o_centro_de_custo_de_cada_um_uma_vez()
        {
            // 5102 (posting 106, 450,00) with one cost-centre entry, and 5103 (posting 108) listed after it: both
            // reversed whole in one run.
            using (new Retrato(new[] { "centro_custo_m" }, "titulos WHERE record_id IN (102, 103)", "corrente WHERE nrocomum IN (106, 108)"))
            {
                // A cost-centre entry of 450,00 on posting 106, the posting of 5102.
                sql.RetornaUpdate("INSERT INTO centro_custo_m (empresa_id, auxiliar, auxiliar_c, data, id_pedido, nrocomum, pedido, quantidade, tipo, valor) " +
                    "VALUES (1, 2, 3101, CURRENT_DATE - 6, 0, 106, 0, 1, 1, 450.00)");
                Tela.LimpaMensagens();
                var tela = (financeiro.Fi_04_00)Tela.Executa(() => Principal.Abre().AbrirPrograma("Fi_04_00"));
                Tela.Processa();
                try
                {
                    Tela.Executa(() =>
                    {
                        // Switches to title mode before setting the filters. A complemento search
                        // for NF 3 then lists 5102 and 5103 in that order.
                        tela.btn_titulos_Click_1(tela, EventArgs.Empty);
                        tela.rb_filtros.Checked = true;
                        tela.rb_periodo_Click(tela.rb_filtros, EventArgs.Empty);
                        tela.rb_complemento_Click(tela.rb_complemento, EventArgs.Empty);
                        tela.txt_complemento.Text = "NF 3";
                        tela.btn_pesquisar_Click(tela, EventArgs.Empty);
                    });
                    Assert.Equal(new[] { 5102, 5103 }, tela.dt_baixas.Rows.Cast<DataRow>().Select(r => Convert.ToInt32(r["titulo"])));

                    Tela.Executa(() =>
                    {
                        foreach (DataRow r in tela.dt_baixas.Rows) r["selecionado"] = true;
                        tela.Estornar();
                    });
                    Tela.Processa();

                    // Neither title is still active.
                    Assert.Equal(0L, sql.RetornaScalar("SELECT count(*) FROM titulos WHERE record_id IN (102, 103) AND situacao"));
                    // The entry is reduced once: 450,00 - 450,00 = 0, where a second reduction
                    // would leave -450,00.
                    Assert.Equal(0m, Convert.ToDecimal(sql.RetornaDataSet("SELECT valor FROM centro_custo_m WHERE nrocomum = 106").Tables[0].Rows[0][0]));
                }
                finally
                {
                    Tela.Executa(() => { if (!tela.IsDisposed) tela.Close(); });
                }
            }
        }
    }
}
