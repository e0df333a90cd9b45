/*
 * Reverses financial postings for the rows ticked in dt_baixas, either undoing single write-offs
 * against a title or cancelling whole titles, as chosen by the baixas flag. For each selected row
 * it reads the active corrente ledger lines of the row's nrocomum and builds a list of SQL UPDATE
 * statements. These restore balances, deactivate lines, scale counterpart values and detach
 * caixa_movimento rows from their cash day with caixa_id -1; the whole list is sent in one
 * RetornaUpdate call. Each row's exceptions are caught, shown and counted so the loop continues,
 * and a tooltip, an e-mail listing the reversed items and a re-run of the search report the
 * outcome. atualiza_valores_zerados is a separate helper that deactivates zero-valued ledger lines
 * and then their whole nrocomum group.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using System.Data.SqlClient;
using padrao;
using Meus_Controles;
using CrystalDecisions.CrystalReports.Engine;
using Mestre.classes;
using Mestre;
using nota;
using compras;
using dataset;
using financeiro2.Telas;
using estoque;

namespace financeiro
{
    public partial class Fi_04_00 : Form_pai2
    {
        /// <summary>
        /// Runs the reversal over the current list in one of two modes. It returns true on every
        /// path that reaches the end, so the outcome is reported only through message boxes,
        /// tooltips, the counters below and the e-mail, never through the return value.
        /// </summary>
        public bool Estornar()
        {
            // registros counts selected rows that got through their block without an exception,
            // and error counts rows whose block threw. Together they decide which feedback appears
            // and whether the search is run again.
            int registros = 0;
            int error = 0; ;
            // msg_show and msg_confirmado hold the answer to the tax-title question, and
            // msg_show_cc and msg_confirmado_cc hold the answer to the cost-centre question. Each
            // question is asked at most once per call, and its answer is reused for every later
            // row in the same call.
            bool msg_show = false;
            bool msg_confirmado = false;
            bool msg_show_cc = false;
            bool msg_confirmado_cc = false;

            // lista_titulos_estornados collects one HTML line per reversed item for the e-mail
            // body. lista_sql_update holds the statements of a single row and is cleared before
            // each row.
            List<string> lista_titulos_estornados = new List<string>();
            List<string> lista_sql_update = new List<string>();

            #region BAIXAS
            // true undoes individual write-offs, and false cancels whole titles.
            if (baixas)
            {
                // Only the grid's row count gates the work; the loop that follows reads dt_baixas
                // rows, not grid rows.
                if (grid_estorno.Rows.Count > 0)
                {
                    comandos_sql sql_select = new comandos_sql();
                    for (int i = 0; i < dt_baixas.Rows.Count; i++)
                    {
                        // Cleared per row so that each RetornaUpdate call carries only the
                        // statements of that write-off.
                        lista_sql_update.Clear();
                        try
                        {
                            // Unselected rows are skipped entirely; the cast requires selecionado
                            // to hold a bool.
                            if ((bool)dt_baixas.Rows[i]["selecionado"])
                            {
                                bool situacao_caixa = false;

                                // A null or empty situacao_caixa counts as an open cash day.
                                // Otherwise the column must hold a bool for the cast to succeed.
                                if (string.IsNullOrEmpty(dt_baixas.Rows[i]["situacao_caixa"].ToString()))
                                {
                                    situacao_caixa = true;
                                }
                                else
                                {
                                    situacao_caixa = (bool)dt_baixas.Rows[i]["situacao_caixa"];
                                }


                                // On a closed cash day no statement is built and the user is told
                                // to reopen the day. The row then counts neither as reversed nor
                                // as an error.
                                if (situacao_caixa)
                                {

                                    // Loads every active ledger line of this nrocomum, with the
                                    // values concatenated into the SQL text.
                                    DataTable dt = sql_select.RetornaDataSet("SELECT * FROM corrente WHERE empresa_id = " + Empresa_id + " AND nrocomum = " + dt_baixas.Rows[i]["nrocomum"] + " AND situacao = true").Tables[0];
                                    if (dt.Rows.Count > 0)
                                    {
                                        // linhas are the lines tied to this write-off's title.
                                        // linhas_contra are the counterpart lines with titulo 0,
                                        // excluding history codes 10 and 11, and only the first of
                                        // them is adjusted below.
                                        DataRow[] linhas = dt.Select("titulo = " + dt_baixas.Rows[i]["id_titulo"]);
                                        DataRow[] linhas_contra = dt.Select("titulo = 0 AND historico_id not in (10,11)");
                                        if (rb_recebimento.Checked)
                                        {
                                            // For receipts, the counterpart's current value is
                                            // read again by record_id and its magnitude is
                                            // compared with the write-off total. Example:
                                            // counterpart 500 and total 200 give 300, so the line
                                            // is reduced by 200 and stays active. With a total of
                                            // 500 the difference is 0, and the line is also
                                            // deactivated.
                                            DataTable dt_table = sql_select.RetornaDataSet("SELECT valor FROM corrente WHERE empresa_id =" + Empresa_id + " AND record_id =" + linhas_contra[0]["record_id"]).Tables[0];
                                            double valor_corrente = Convert.ToDouble(dt_table.Rows[0]["valor"]) < 0 ? Convert.ToDouble(dt_table.Rows[0]["valor"]) * -1 : Convert.ToDouble(dt_table.Rows[0]["valor"]);
                                            double valor_baixa = Convert.ToDouble(dt_baixas.Rows[i]["total"]) < 0 ? Convert.ToDouble(dt_baixas.Rows[i]["total"]) * -1 : Convert.ToDouble(dt_baixas.Rows[i]["total"]);

                                            double valor_final = valor_corrente - valor_baixa;

                                            // The total passes through a text conversion: dots are
                                            // removed and a comma becomes the decimal point. With
                                            // a comma-decimal culture, 1234,5 therefore becomes
                                            // 1234.5 in the SQL literal.
                                            if (valor_final != 0) lista_sql_update.Add("UPDATE corrente SET valor = valor - " + dt_baixas.Rows[i]["total"].ToString().Replace(".", "").Replace(",", ".") + " WHERE record_id =" + linhas_contra[0]["record_id"]);
                                            else lista_sql_update.Add("UPDATE corrente SET valor = valor - " + dt_baixas.Rows[i]["total"].ToString().Replace(".", "").Replace(",", ".") + ", situacao = false WHERE record_id =" + linhas_contra[0]["record_id"]);
                                        }
                                        else if (rb_pagamentos.Checked)
                                        {
                                            // Payments use decimal arithmetic. While a difference
                                            // remains, the total is added back to the counterpart.
                                            // When the magnitudes match, only situacao is cleared
                                            // and valor is left as stored.
                                            DataTable dt_table = sql_select.RetornaDataSet("SELECT valor FROM corrente WHERE empresa_id =" + Empresa_id + " AND record_id =" + linhas_contra[0]["record_id"]).Tables[0];
                                            decimal valor_corrente = Convert.ToDecimal(dt_table.Rows[0]["valor"]) < 0 ? Convert.ToDecimal(dt_table.Rows[0]["valor"]) * -1 : Convert.ToDecimal(dt_table.Rows[0]["valor"]);
                                            decimal valor_baixa = Convert.ToDecimal(dt_baixas.Rows[i]["total"]) < 0 ? Convert.ToDecimal(dt_baixas.Rows[i]["total"]) * -1 : Convert.ToDecimal(dt_baixas.Rows[i]["total"]);

                                            decimal valor_final = valor_corrente - valor_baixa;

                                            if (valor_final != 0) lista_sql_update.Add("UPDATE corrente SET valor = valor + " + dt_baixas.Rows[i]["total"].ToString().Replace(".", "").Replace(",", ".") + " WHERE record_id =" + linhas_contra[0]["record_id"]);
                                            else lista_sql_update.Add("UPDATE corrente SET situacao = false WHERE record_id =" + linhas_contra[0]["record_id"]);
                                        }

                                        // When cartao is positive, every title whose origem is
                                        // this nrocomum is deactivated in the same batch.
                                        if(Convert.ToInt32(dt_baixas.Rows[i]["cartao"]) > 0)
                                        {
                                            lista_sql_update.Add("UPDATE titulos SET situacao = false WHERE empresa_id =" + Empresa_id + " AND origem=" + dt_baixas.Rows[i]["nrocomum"]);
                                        }

                                        // The title is restored only when at least one active line
                                        // belongs to it. Otherwise the batch holds only the
                                        // counterpart, card and cash statements.
                                        if (linhas.Count() > 0)
                                        {
                                            // The cast requires valor to be stored as a double.
                                            // Its magnitude goes back into saldo and the baixas
                                            // counter drops by one, so a title written off for 150
                                            // regains 150 of balance.
                                            double valor_titulo = (double)dt_baixas.Rows[i]["valor"] < 0 ? (double)dt_baixas.Rows[i]["valor"] * -1 : (double)dt_baixas.Rows[i]["valor"];

                                            lista_sql_update.Add("UPDATE titulos SET saldo = saldo + " + valor_titulo.ToString().Replace(".", "").Replace(",", ".") + ", baixas = baixas -1 WHERE record_id =" + dt_baixas.Rows[i]["id_titulo"]);
                                            lista_sql_update.Add("UPDATE corrente SET situacao = false WHERE record_id =" + dt_baixas.Rows[i]["record_id"]);
                                            // Clears active lines with history 10 or 11 whose
                                            // sibling line is already inactive; the sibling has
                                            // the same empresa_id, nrocomum and titulo, a titulo
                                            // above 0 and a history outside 10 and 11. It is
                                            // listed after the record_id update so that, if the
                                            // list runs in order, the line deactivated just before
                                            // already qualifies.
                                            lista_sql_update.Add("UPDATE corrente j SET situacao = false FROM corrente c WHERE c.situacao = false AND c.titulo > 0 AND c.historico_id NOT IN (10, 11) AND j.situacao = true AND j.empresa_id = c.empresa_id AND j.nrocomum = c.nrocomum AND j.titulo = c.titulo AND j.historico_id IN (10, 11)");
                                        }
                                        // caixa_id -1 detaches the cash movements numbered with
                                        // this nrocomum from their cash day.
                                        lista_sql_update.Add("UPDATE caixa_movimento SET caixa_id = -1 WHERE empresa_id =" + Empresa_id + " AND numero= " + dt_baixas.Rows[i]["nrocomum"]);
                                        // The e-mail line shows the current date and time, not the
                                        // date of the original write-off.
                                        lista_titulos_estornados.Add("<b>Baixa de Título nº: </b> " + dt_baixas.Rows[i]["titulo"] + " no valor de " + Convert.ToDouble(dt_baixas.Rows[i]["valor_titulo"]).ToString("n2") + " baixado em " + DateTime.Now.ToString("dd/MM/yyyy") + " ás " + DateTime.Now.ToString("HH:mm"));
                                    }
                                    // When the active-line query returned nothing, the list is
                                    // empty and no update is sent, yet registros still counts the
                                    // row.
                                    if (lista_sql_update.Count > 0)
                                    {
                                        // A result of zero or less is turned into an exception,
                                        // which the catch below shows and counts.
                                        long teste_update = sql_update.RetornaUpdate(lista_sql_update);
                                        if (teste_update <= 0) throw new Exception("Erro ao salvar dados!");
                                    }
                                    registros++;

                                }
                                else MessageBox.Show("Esta baixa não pode ser estornada pois o caixa ao qual foi destinada já foi fechado!" +
                                    "\n\nPara estorná-la reabra o caixa do dia desta baixa na tela de fechamento do caixa.",
                                    "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                            }
                        }
                        catch (Exception ex)
                        {
                            // The row's error is shown and the loop moves on to the next row. This
                            // row's statements, if not yet sent, are not sent.
                            MessageBox.Show(ex.Message);
                            error++;
                        }
                    }
                    // Success feedback needs at least one processed row. The tooltip is shown
                    // twice, the second time with a duration of 60000 ms.
                    if (registros > 0)
                    {
                        toolTip1.ToolTipTitle = "BAIXAS ESTORNADAS COM SUCESSO!";
                        toolTip1.Active = true;
                        toolTip1.Show("As baixas selecionadas foram estornadas!", pic_info, 0);
                        toolTip1.Show("As baixas selecionadas foram estornadas!", pic_info, 60000);

                        // The search is re-run only when no row failed, so after a failure the
                        // grid keeps its current rows and colours.
                        if(error == 0)
                        {
                            btn_pesquisar_Click(new object(), new EventArgs());
                        }
                        
                        // The e-mail is sent whenever registros is positive, even if other rows
                        // failed. Its body joins the collected lines with <br>.
                        utilitarios.EnviarEmail("Baixa de Títulos", String.Join("<br>", lista_titulos_estornados), true);
                    }

                }
            }
            #endregion BAIXAS

            #region TITULOS
            else if (!baixas)
            {
                // Title mode requires rows in dt_baixas, a chosen direction (payments or receipts)
                // and a non-empty grid.
                if (dt_baixas.Rows.Count > 0)
                {
                     if (rb_pagamentos.Checked || rb_recebimento.Checked)
                    {

                        if (grid_estorno.Rows.Count > 0) // Verifica se existe baixas para estornar na lista
                        {
                            comandos_sql sql_select = new comandos_sql();
                            // percentual_baixado is the share of the original ledger value that
                            // the title represents, and it is reset for each row.
                            decimal percentual_baixado = 0;
                            bool executed = false;

                            for (int i = 0; i < dt_baixas.Rows.Count; i++)
                            {
                                // Each row runs in its own try, so one failing row does not stop
                                // the others. Statements are sent row by row, so earlier rows
                                // remain reversed when a later one fails.
                                try
                                {
                                    percentual_baixado = 0;
                                    lista_sql_update.Clear();
                                    bool situacao_caixa = true;


                                    // An empty status counts as an open cash day, as in the
                                    // write-off branch. Here a closed day throws for a selected
                                    // row, so that row is counted in error.
                                    if (string.IsNullOrEmpty(dt_baixas.Rows[i]["situacao_caixa"].ToString()))
                                    {
                                        situacao_caixa = true;
                                    }
                                    else
                                    {
                                        situacao_caixa = (bool)dt_baixas.Rows[i]["situacao_caixa"];
                                    }

                                    // A row passes when its cash day is open or when it is not
                                    // selected. Unselected rows fall through to the counting step,
                                    // and a selected row on a closed day throws in the else
                                    // branch.
                                    if (situacao_caixa || !(bool)dt_baixas.Rows[i]["selecionado"])
                                    {
                                        if ((bool)dt_baixas.Rows[i]["selecionado"])
                                        {
                                            // The e-mail line is added before any query, so it
                                            // stays in the list even if the row later throws. The
                                            // list is mailed only when no row failed.
                                            lista_titulos_estornados.Add("<b>Título nº: </b> " + dt_baixas.Rows[i]["titulo"] + " no valor de " + Convert.ToDouble(dt_baixas.Rows[i]["valor_titulo"]).ToString("n2") + " baixado em " + DateTime.Now.ToString("dd/MM/yyyy") + " ás " + DateTime.Now.ToString("HH:mm"));
                                            DataTable dt = sql_select.RetornaDataSet("SELECT * FROM corrente WHERE empresa_id = " + Empresa_id + " AND nrocomum = " + dt_baixas.Rows[i]["nrocomum"] + " AND situacao = true").Tables[0];
                                            // The number of centro_custo_m rows picks the path.
                                            // With zero or one entry, the related-line check below
                                            // decides between a proportional cancel and cancelling
                                            // every instalment; with more entries, every
                                            // instalment is cancelled.
                                            DataTable dt_ccm = sql_select.RetornaDataSet("SELECT * FROM centro_custo_m WHERE empresa_id = " + Empresa_id + " AND nrocomum = " + dt_baixas.Rows[i]["nrocomum"]).Tables[0];

                                            // With no active ledger line nothing is queued, but
                                            // the selected row is still counted and RetornaUpdate
                                            // is called with the empty list.
                                            if (dt.Rows.Count > 0)
                                            {
                                                if (dt_ccm.Rows.Count == 0 || dt_ccm.Rows.Count == 1)
                                                {
                                                    #region TITULOS SEM CENTRO DE CUSTO OU COM 1 CENTRO DE CUSTO

                                                    // The original line is the one whose numero equals
                                                    // the nrocomum, and the code needs at least one for
                                                    // the [0] access. Its contra splits the other lines:
                                                    // a different contra marks a counterpart to be
                                                    // scaled, while the same contra with another numero
                                                    // marks a related tax line.
                                                    DataRow[] linhas_corrente_original = dt.Select("numero = " + dt_baixas.Rows[i]["nrocomum"]);
                                                    DataRow[] linhas_corrente_contra = dt.Select("contra <>" + linhas_corrente_original[0]["contra"]);
                                                    DataRow[] linhas_corrente_propiedade = dt.Select("contra =" + linhas_corrente_original[0]["contra"] + " AND numero <> " + dt_baixas.Rows[i]["nrocomum"]);
                                                    // Without related lines the title is cancelled
                                                    // proportionally: the original line loses the
                                                    // title's value, and each counterpart loses the same
                                                    // percentage.
                                                    if (linhas_corrente_propiedade.Length == 0)
                                                    {
                                                        // Example: an original of -1000 or 1000 gives 1000,
                                                        // and a title of 250 leaves valor_final 750 and
                                                        // percentual_baixado 25. A title equal to the
                                                        // original leaves 0, which clears situacao on the
                                                        // original and every counterpart. An original of 0
                                                        // throws DivideByZeroException at the percentage,
                                                        // and the catch counts the row as an error.
                                                        decimal valor_original_corrente = Convert.ToDecimal(linhas_corrente_original[0]["valor"]) < 0 ? Math.Round(Convert.ToDecimal(linhas_corrente_original[0]["valor"]) * -1, 2) : Math.Round(Convert.ToDecimal(linhas_corrente_original[0]["valor"]), 2);
                                                        decimal valor_final = Math.Round(valor_original_corrente - Convert.ToDecimal(dt_baixas.Rows[i]["valor_titulo"]), 2);
                                                        string situacao = valor_final == 0 ? ", situacao = false " : "";
                                                        percentual_baixado = Convert.ToDecimal(dt_baixas.Rows[i]["valor_titulo"]) * 100 / (valor_original_corrente);


                                                        // The title itself is deactivated, and its cash
                                                        // movements are detached by titulo number.
                                                        lista_sql_update.Add("UPDATE titulos SET situacao = false WHERE record_id =" + dt_baixas.Rows[i]["record_id_titulo"]);
                                                        lista_sql_update.Add("UPDATE caixa_movimento SET caixa_id = -1 WHERE empresa_id =" + Empresa_id + " AND titulo =" + dt_baixas.Rows[i]["titulo"]);

                                                        decimal valor_neagtivo = 0;
                                                        // Payments store the remaining value as negative and
                                                        // receipts as positive, so 750 is written as -750
                                                        // for a payable.
                                                        if (rb_pagamentos.Checked)
                                                        {
                                                            valor_neagtivo = valor_final * -1;
                                                        }
                                                        else
                                                        {
                                                            valor_neagtivo = valor_final;
                                                        }
                                                        lista_sql_update.Add("UPDATE corrente SET valor = " + valor_neagtivo.ToString().Replace(".", "").Replace(",", ".") + situacao + " WHERE record_id =" + linhas_corrente_original[0]["record_id"]);

                                                        // Sums what the counterparts keep after each loses
                                                        // percentual_baixado of its value, rounding each
                                                        // line to 2 places. The magnitude of the sum is then
                                                        // compared with valor_final to find the rounding
                                                        // leftover.
                                                        decimal parcialdecimantos = 0;
                                                        decimal valorCOM_IMPOSTOS = 0;
                                                        for (int x = 0; x < linhas_corrente_contra.Count(); x++)
                                                        {
                                                            valorCOM_IMPOSTOS = Math.Round(Convert.ToDecimal(linhas_corrente_contra[x]["valor"]) * percentual_baixado / 100, 2);
                                                            parcialdecimantos += Math.Round(Convert.ToDecimal(linhas_corrente_contra[x]["valor"]) - (valorCOM_IMPOSTOS), 2);
                                                        }
                                                        parcialdecimantos = parcialdecimantos < 0 ? parcialdecimantos * -1 : parcialdecimantos;
                                                        // Example with positive counterparts: an original of
                                                        // 100 and a title of 33.33 give valor_final 66.67
                                                        // and 33.33 percent. Two counterparts of 50 each
                                                        // lose 16.66 (16.665 rounded to even) and keep
                                                        // 33.34, so the sum is 66.68, diferenca is -0.01 and
                                                        // the first counterpart is written as 33.33.
                                                        decimal diferenca = Math.Round(valor_final - parcialdecimantos, 2);
                                                        if (diferenca != 0)
                                                        {
                                                            // Math.Round with no digits rounds to a whole number
                                                            // with banker's rounding, so in the example -0.01 /
                                                            // 2 gives 0.
                                                            decimal valor_diferenca = Math.Round(diferenca / linhas_corrente_contra.Count());
                                                            // Whether or not the whole-number share is greater
                                                            // than the number of contra lines, the full
                                                            // difference is added only to the first contra line.
                                                            if (valor_diferenca > linhas_corrente_contra.Count())
                                                            {
                                                                for (int j = 0; j < linhas_corrente_contra.Count(); j++)
                                                                {
                                                                    decimal val_parcial_contra = 0;
                                                                    decimal val_final_contra = 0;
                                                                    val_parcial_contra = Math.Round(Convert.ToDecimal(linhas_corrente_contra[j]["valor"]) * percentual_baixado / 100, 2);
                                                                    // Each counterpart keeps its value minus its
                                                                    // percentage share, and only index 0 also takes the
                                                                    // leftover. Every counterpart gets the same situacao
                                                                    // suffix as the original line.
                                                                    val_final_contra = Math.Round(Convert.ToDecimal(linhas_corrente_contra[j]["valor"]) - val_parcial_contra + (j == 0 ? diferenca : 0), 2);
                                                                    lista_sql_update.Add("UPDATE corrente SET valor = " + val_final_contra.ToString().Replace(".", "").Replace(",", ".") + situacao + " WHERE record_id =" + linhas_corrente_contra[j]["record_id"]);
                                                                }
                                                            }
                                                            else
                                                            {
                                                                for (int j = 0; j < linhas_corrente_contra.Count(); j++)
                                                                {
                                                                    decimal val_parcial_contra = 0;
                                                                    decimal val_final_contra = 0;

                                                                    val_parcial_contra = Math.Round(Convert.ToDecimal(linhas_corrente_contra[j]["valor"]) * percentual_baixado / 100, 2);
                                                                    val_final_contra = Math.Round(Convert.ToDecimal(linhas_corrente_contra[j]["valor"]) - val_parcial_contra, 2);
                                                                    if (j == 0)
                                                                    {
                                                                        val_final_contra = val_final_contra + diferenca;
                                                                        lista_sql_update.Add("UPDATE corrente SET valor = " + val_final_contra.ToString().Replace(".", "").Replace(",", ".") + situacao + " WHERE record_id =" + linhas_corrente_contra[j]["record_id"]);
                                                                    }
                                                                    else
                                                                    {
                                                                        lista_sql_update.Add("UPDATE corrente SET valor =  " + val_final_contra.ToString().Replace(".", "").Replace(",", ".") + situacao + " WHERE record_id =" + linhas_corrente_contra[j]["record_id"]);
                                                                    }
                                                                }
                                                            }
                                                        }
                                                        else
                                                        {
                                                            // With no leftover, each counterpart is written with
                                                            // its proportional remainder alone.
                                                            for (int j = 0; j < linhas_corrente_contra.Count(); j++)
                                                            {
                                                                decimal val_parcial_contra = 0;
                                                                decimal val_final_contra = 0;

                                                                val_parcial_contra = Math.Round(Convert.ToDecimal(linhas_corrente_contra[j]["valor"]) * percentual_baixado / 100, 2);
                                                                val_final_contra = Math.Round(Convert.ToDecimal(linhas_corrente_contra[j]["valor"]) - val_parcial_contra, 2);
                                                                lista_sql_update.Add("UPDATE corrente SET valor = " + val_final_contra.ToString().Replace(".", "").Replace(",", ".") + situacao + " WHERE record_id =" + linhas_corrente_contra[j]["record_id"]);
                                                            }
                                                        }
                                                        // The row coloured is the one at
                                                        // titulos_BindingSource.Position, which is not
                                                        // derived from i.
                                                        grid_estorno.Rows[titulos_BindingSource.Position].DefaultCellStyle.BackColor = Color.LightGreen;

                                                        // When estorno_pela_tela is 1, the title form
                                                        // Fi_03_01 is opened modally, prefilled from the
                                                        // static Fi_23_00.fi_23_00 tables. This happens
                                                        // before the current row's statements are sent, and
                                                        // the loop waits until the form is closed.
                                                        if (estorno_pela_tela == 1)
                                                        {
                                                            Fi_03_01 tela = new Fi_03_01();

                                                            #region verifica se é CONTAS A PAGAR OU A RECEBER
                                                            tela.estorno_pela_tela = 1;
                                                            // posicao true takes the receivable setup. It copies
                                                            // the holder's document number, calls the Tab key
                                                            // and click handlers directly, and sets the account
                                                            // and issue date from the first dtValores row.
                                                            if (Convert.ToBoolean(Fi_23_00.fi_23_00.dtValores.Rows[0]["posicao"]))
                                                            {
                                                                //CONTAS A RECEBER
                                                                tela.txtCnpjCpf.SelectAll();
                                                                tela.txtCnpjCpf.Text = Fi_23_00.fi_23_00.dtTitular.Rows[0]["cgc_cic"].ToString();
                                                                tela.txtCnpjCpf_PreviewKeyDown_1(new object(), new PreviewKeyDownEventArgs(System.Windows.Forms.Keys.Tab));
                                                                tela.rbCondicaoAReceber.Checked = true;
                                                                tela.rbCondicaoAReceber_Click(new object(), new EventArgs());
                                                                tela.comboContaFinanceira.Text = Fi_23_00.fi_23_00.dtValores.Rows[0]["conta_financeira_desp_rec"].ToString();
                                                                tela.comboContaFinanceira.SelectedValue = Convert.ToInt32(Fi_23_00.fi_23_00.dtValores.Rows[0]["aux_financeiro_desp_rec"]);
                                                                tela.dataEmissao.Value = Convert.ToDateTime(Fi_23_00.fi_23_00.dtValores.Rows[0]["data_emissao"]);
                                                                #region insere os valores na dt_gridreceitadespesas da tela de titulos
                                                                // Only dtValores rows with diversos_id 0 become
                                                                // revenue or expense lines on the form.
                                                                DataRow[] buscatitdiversos = Fi_23_00.fi_23_00.dtValores.Select("diversos_id = 0");
                                                                if (buscatitdiversos.Length != 0)
                                                                {

                                                                    double valortelad = 0;
                                                                    double valordiff = 0;
                                                                    for (int x = 0; x < buscatitdiversos.Length; x++)
                                                                    {
                                                                        DataRow NovaLinha = tela.dtGridReceitaDespesa.NewRow();
                                                                        NovaLinha["record_id"] = buscatitdiversos[x]["record_id"];
                                                                        NovaLinha["auxiliar"] = buscatitdiversos[x]["aux_financeiro_desp_rec"];
                                                                        NovaLinha["conta_contabil"] = buscatitdiversos[x]["conta_financeira_desp_rec"];
                                                                        NovaLinha["complemento_titulo"] = buscatitdiversos[x]["complemento"];
                                                                        // Each line gets its own value divided by the number
                                                                        // of such rows, rounded to 2 places.
                                                                        NovaLinha["valor"] = Math.Round((Convert.ToDouble(buscatitdiversos[x]["valor"])) / buscatitdiversos.Length, 2);
                                                                        tela.dtGridReceitaDespesa.Rows.Add(NovaLinha);
                                                                    }
                                                                    // Each live grid row, including any that were there
                                                                    // before, gets a debit/credit entry of type 2, and
                                                                    // the values of all rows are summed.
                                                                    for (int y = 0; y < tela.dtGridReceitaDespesa.Rows.Count; y++)
                                                                    {
                                                                        if ((tela.dtGridReceitaDespesa.Rows[y].RowState != DataRowState.Deleted) && (tela.dtGridReceitaDespesa.Rows[y].RowState != DataRowState.Detached))
                                                                        {
                                                                            DataRow linha = tela.dtDebitoCredito.NewRow();
                                                                            linha["nome_conta"] = tela.dtGridReceitaDespesa.Rows[y]["conta_contabil"];
                                                                            linha["tipo"] = 2;
                                                                            linha["tipo_conta"] = "(-)CRÉDITO";
                                                                            tela.dtDebitoCredito.Rows.Add(linha);
                                                                        }
                                                                        valortelad += Convert.ToDouble(tela.dtGridReceitaDespesa.Rows[y]["valor"]);
                                                                    }
                                                                    // Example: three rows of 100 each become 33.33,
                                                                    // which sum to 99.99 on an empty grid. The 0.01 left
                                                                    // from the first row's value is added to grid row 0,
                                                                    // giving 33.34. A negative leftover is not applied,
                                                                    // and the cast requires valor to be a double.
                                                                    valordiff = Math.Round((double)buscatitdiversos[0]["valor"] - valortelad, 2);
                                                                    if (valordiff > 0)
                                                                    {
                                                                        tela.dtGridReceitaDespesa.Rows[0]["valor"] = (double)tela.dtGridReceitaDespesa.Rows[0]["valor"] + (double)valordiff;
                                                                    }
                                                                }
                                                                #endregion

                                                            }
                                                            else
                                                            {
                                                                //CONTAS A PAGAR
                                                                double valortelad = 0;
                                                                double valordiff = 0;
                                                                // The payable setup matches the receivable one
                                                                // except for the radio button, the (-)DÉBITO label
                                                                // and the recalculation at the end.
                                                                tela.txtCnpjCpf.SelectAll();
                                                                tela.txtCnpjCpf.Text = Fi_23_00.fi_23_00.dtTitular.Rows[0]["cgc_cic"].ToString();
                                                                tela.txtCnpjCpf_PreviewKeyDown_1(new object(), new PreviewKeyDownEventArgs(System.Windows.Forms.Keys.Tab));
                                                                tela.rbCondicaoAPagar.Checked = true;
                                                                tela.rbCondicaoAPagar_Click(new object(), new EventArgs());
                                                                tela.comboContaFinanceira.Text = Fi_23_00.fi_23_00.dtValores.Rows[0]["conta_financeira_desp_rec"].ToString();
                                                                tela.comboContaFinanceira.SelectedValue = Convert.ToInt32(Fi_23_00.fi_23_00.dtValores.Rows[0]["aux_financeiro_desp_rec"]);
                                                                tela.dataEmissao.Value = Convert.ToDateTime(Fi_23_00.fi_23_00.dtValores.Rows[0]["data_emissao"]);
                                                                #region insere os valores na dt_gridreceitadespesas da tela de titulos
                                                                DataRow[] buscatitdiversos = Fi_23_00.fi_23_00.dtValores.Select("diversos_id = 0");
                                                                if (buscatitdiversos.Length != 0)
                                                                {
                                                                    for (int x = 0; x < buscatitdiversos.Length; x++)
                                                                    {
                                                                        DataRow NovaLinha = tela.dtGridReceitaDespesa.NewRow();
                                                                        NovaLinha["record_id"] = buscatitdiversos[x]["record_id"];
                                                                        NovaLinha["auxiliar"] = buscatitdiversos[x]["aux_financeiro_desp_rec"];
                                                                        NovaLinha["conta_contabil"] = buscatitdiversos[x]["conta_financeira_desp_rec"];
                                                                        NovaLinha["complemento_titulo"] = buscatitdiversos[x]["complemento"];
                                                                        NovaLinha["valor"] = Math.Round((Convert.ToDouble(buscatitdiversos[x]["valor"]) / buscatitdiversos.Length), 2);
                                                                        tela.dtGridReceitaDespesa.Rows.Add(NovaLinha);
                                                                    }
                                                                    for (int y = 0; y < tela.dtGridReceitaDespesa.Rows.Count; y++)
                                                                    {
                                                                        if ((tela.dtGridReceitaDespesa.Rows[y].RowState != DataRowState.Deleted) && (tela.dtGridReceitaDespesa.Rows[y].RowState != DataRowState.Detached))
                                                                        {
                                                                            DataRow linha = tela.dtDebitoCredito.NewRow();
                                                                            linha["nome_conta"] = tela.dtGridReceitaDespesa.Rows[y]["conta_contabil"];
                                                                            linha["tipo"] = 2;
                                                                            linha["tipo_conta"] = "(-)DÉBITO";
                                                                            tela.dtDebitoCredito.Rows.Add(linha);
                                                                        }
                                                                        valortelad += Convert.ToDouble(tela.dtGridReceitaDespesa.Rows[y]["valor"]);
                                                                    }
                                                                    valordiff = Math.Round((double)buscatitdiversos[0]["valor"] - valortelad, 2);
                                                                    if (valordiff > 0)
                                                                    {
                                                                        tela.dtGridReceitaDespesa.Rows[0]["valor"] = (double)tela.dtGridReceitaDespesa.Rows[0]["valor"] + (double)valordiff;
                                                                    }
                                                                    // Recalculates the form's title value once the lines
                                                                    // are in place. This call is made only in the
                                                                    // payable path and only when lines were added.
                                                                    tela.CalculaValorTituloTelaDespesa();
                                                                }
                                                                #endregion

                                                            }
                                                            #endregion

                                                            // The apportion button is enabled before the dialog
                                                            // opens, and ShowDialog blocks until the form is
                                                            // closed.
                                                            tela.btnRatear.Enabled = true;

                                                            tela.ShowDialog();
                                                        }
                                                    }
                                                    else
                                                    {
                                                        // Related tax lines exist. If any title originated
                                                        // by this nrocomum has a saldo different from its
                                                        // valor, some instalment has been written off and
                                                        // the cancel is refused.
                                                        DataTable dt1 = sql_select.RetornaDataSet(" SELECT * FROM titulos WHERE empresa_id = " + Empresa_id + " AND saldo <> valor AND origem = " + dt_baixas.Rows[i]["nrocomum"]).Tables[0];
                                                        if (dt1.Rows.Count == 0)
                                                        {
                                                            // The question is asked once per call, and the first
                                                            // answer applies to every later tax title in the
                                                            // same run.
                                                            if (!msg_show)
                                                            {
                                                                msg_confirmado = MessageBox.Show("Ao estornar um título com imposto, serão estornadas todas as parcelas! \n\n Deseja continuar mesmo assim?", "Atenção!", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes;
                                                                msg_show = true;
                                                            }
                                                            if (msg_confirmado)
                                                            {
                                                                // On confirmation, the batch deactivates every title
                                                                // originated by this nrocomum and by each related
                                                                // line's numero, detaches the cash movements and
                                                                // deactivates all ledger lines of the nrocomum. If
                                                                // the user declines, nothing is queued for this row.
                                                                lista_sql_update.Add("UPDATE titulos SET situacao = false WHERE origem =" + dt_baixas.Rows[i]["nrocomum"] + " AND empresa_id = " + Empresa_id);
                                                                for (int w = 0; w < linhas_corrente_propiedade.Length; w++)
                                                                {
                                                                    lista_sql_update.Add("UPDATE titulos SET situacao = false WHERE origem =" + linhas_corrente_propiedade[w]["numero"] + "  AND empresa_id = " + Empresa_id);
                                                                }
                                                                lista_sql_update.Add("UPDATE caixa_movimento SET caixa_id = -1 WHERE empresa_id =" + Empresa_id + " AND titulo =" + dt_baixas.Rows[i]["titulo"]);
                                                                lista_sql_update.Add("UPDATE corrente SET situacao = false WHERE empresa_id =" + Empresa_id + " AND nrocomum =" + dt_baixas.Rows[i]["nrocomum"]);
                                                            }
                                                        }
                                                        else
                                                        {
                                                            // The thrown message is shown by the catch, and the
                                                            // row is counted as an error.
                                                            grid_estorno.Rows[titulos_BindingSource.Position].DefaultCellStyle.BackColor = Color.LightSalmon;
                                                            throw new Exception("Título com imposto, e possui parcela(s) baixada(s), não será possível realizar o estorno do mesmo!");
                                                        }
                                                    }

                                                    // With exactly one cost-centre entry, it is reduced
                                                    // by the title value when the bill is reversed. With
                                                    // none, nothing is written to centro_custo_m.
                                                    if (dt_ccm.Rows.Count == 1 && (linhas_corrente_propiedade.Length == 0 || msg_confirmado))
                                                    {
                                                        // The title value goes through the same comma-to-dot
                                                        // text conversion before it is subtracted from the
                                                        // single cost-centre entry.
                                                        lista_sql_update.Add("UPDATE centro_custo_m SET valor = (valor - " + Convert.ToDouble(dt_baixas.Rows[i]["valor_titulo"]).ToString().Replace(".", "").Replace(",", ".") + ") WHERE record_id = " + dt_ccm.Rows[0]["record_id"] + " AND empresa_id = " + Empresa_id);
                                                    }

                                                    #endregion
                                                }
                                                else
                                                {
                                                    // With more than one cost-centre entry, the same
                                                    // written-off-instalment check refuses the cancel;
                                                    // otherwise every instalment is cancelled.
                                                    DataTable dt1 = sql_select.RetornaDataSet(" SELECT * FROM titulos WHERE empresa_id = " + Empresa_id + " AND saldo <> valor AND origem = " + dt_baixas.Rows[i]["nrocomum"]).Tables[0];
                                                    if (dt1.Rows.Count == 0)
                                                    {
                                                        if (!msg_show_cc)
                                                        {
                                                            // This flag is kept apart from the tax question, so
                                                            // each of the two questions is asked at most once
                                                            // per call.
                                                            msg_confirmado_cc = MessageBox.Show("Ao estornar um título com centro de custo, serão estornadas todas as parcelas! \n\n Deseja continuar mesmo assim?", "Atenção!", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes;
                                                            msg_show_cc = true;
                                                        }
                                                        if (msg_confirmado_cc)
                                                        {
                                                            // This path keys the title cancel on the row's
                                                            // origem column instead of nrocomum.
                                                            lista_sql_update.Add("UPDATE titulos SET situacao = false WHERE origem =" + dt_baixas.Rows[i]["origem"] + " AND empresa_id = " + Empresa_id);
                                                            lista_sql_update.Add("UPDATE caixa_movimento SET caixa_id = -1 WHERE empresa_id =" + Empresa_id + " AND titulo =" + dt_baixas.Rows[i]["titulo"]);
                                                            lista_sql_update.Add("UPDATE corrente SET situacao = false WHERE empresa_id =" + Empresa_id + " AND nrocomum =" + dt_baixas.Rows[i]["nrocomum"]);

                                                            // Related lines (same contra, another numero) are
                                                            // found as in the single-centre path, and the titles
                                                            // originated by each of their numero are cancelled
                                                            // as well.
                                                            DataRow[] linhas_corrente_original = dt.Select("numero = " + dt_baixas.Rows[i]["nrocomum"]);
                                                            DataRow[] linhas_corrente_contra = dt.Select("contra <>" + linhas_corrente_original[0]["contra"]);
                                                            DataRow[] linhas_corrente_propiedade = dt.Select("contra =" + linhas_corrente_original[0]["contra"] + " AND numero <> " + dt_baixas.Rows[i]["nrocomum"]);
                                                            for (int w = 0; w < linhas_corrente_propiedade.Length; w++)
                                                            {
                                                                lista_sql_update.Add("UPDATE titulos SET situacao = false WHERE origem =" + linhas_corrente_propiedade[w]["numero"] + "  AND empresa_id = " + Empresa_id);
                                                            }
                                                            lista_sql_update.Add("UPDATE caixa_movimento SET caixa_id = -1 WHERE empresa_id =" + Empresa_id + " AND titulo =" + dt_baixas.Rows[i]["titulo"]);
                                                            lista_sql_update.Add("UPDATE corrente SET situacao = false WHERE empresa_id =" + Empresa_id + " AND nrocomum =" + dt_baixas.Rows[i]["nrocomum"]);
                                                        }
                                                    }
                                                    else
                                                    {
                                                        grid_estorno.Rows[titulos_BindingSource.Position].DefaultCellStyle.BackColor = Color.LightSalmon;
                                                        throw new Exception("Título com centro de custo, e possui parcela(s) baixada(s), não será possível realizar o estorno do mesmo!");
                                                    }
                                                }
                                            }
                                        }
                                    }
                                    else
                                    {
                                        // Reached only for a selected row on a closed cash day;
                                        // the message asks the user to reopen that cash day.
                                        throw new Exception("O caixa para o qual esse título foi destinado já foi fechado!" +
                                        "\n\nReabra o caixa para poder realizar o estorno!");
                                    }

                                    // Rows that were not selected also reach this point. Only
                                    // selected rows are counted, and their update call runs with
                                    // the statements built for that row.
                                    if ((bool)dt_baixas.Rows[i]["selecionado"])
                                    {
                                        registros++;
                                        long teste_update = sql_update.RetornaUpdate(lista_sql_update);
                                        // executed is overwritten on every selected row, so after
                                        // the loop it reflects only the last selected row.
                                        executed = teste_update > 0;
                                    }
                                }
                                catch (Exception ex)
                                {
                                    // Any failure clears executed, so when the last selected row
                                    // that reached its update is followed by a failing row, no
                                    // tooltip is shown after the loop.
                                    executed = false;
                                    // Empty or whitespace messages are not displayed, but the row
                                    // is still counted as an error.
                                    if (!string.IsNullOrEmpty(ex.Message.Trim()))
                                        MessageBox.Show(ex.Message);

                                    error++;
                                }
                            }
                            // Feedback depends on executed. With error at 0, the success tooltip,
                            // the e-mail and the refreshed search follow.
                            if (executed)
                            {
                                if (error == 0)
                                {
                                    toolTip1.ToolTipTitle = "TÍTULOS ESTORNADOS COM SUCESSO!";
                                    toolTip1.Active = true;
                                    toolTip1.Show("Os títulos selecionados foram estornados!", pic_info, 0);
                                    toolTip1.Show("Os títulos selecionados foram estornados!", pic_info, 60000);
                                    utilitarios.EnviarEmail("Estorno de Títulos", String.Join("<br>", lista_titulos_estornados), true);

                                    btn_pesquisar_Click(new object(), new EventArgs());
                                }
                                else
                                {
                                    // When some row failed, an error tooltip is shown,
                                    // btn_estornar is disabled and no e-mail is sent.
                                    toolTip1.ToolTipTitle = "ERRO AO ESTORNAR!";
                                    toolTip1.Active = true;
                                    toolTip1.Show("Os títulos marcados nao foram baixados!", pic_info, 0);
                                    toolTip1.Show("Os títulos marcados nao foram baixados!", pic_info, 60000);

                                    btn_estornar.Enabled = false;
                                }

                            }
                        }
                    }
                }
            }
            #endregion TITULOS

            // Returned regardless of how many rows were reversed or failed.
            return true;

        }
        /// <summary>
        /// Pairs two comma-separated lists by index. Each record_id is deactivated only if its
        /// value is 0, and only then are all ledger lines of the matching nrocomum deactivated.
        /// lista_nrocomum needs at least as many entries as lista_id, or the index access throws.
        /// </summary>
        private void atualiza_valores_zerados(string lista_id, string lista_nrocomum)
        {
            long teste_update = 0;
            string[] listaid = lista_id.Split(',');
            string[] listanrocomum = lista_nrocomum.Split(',');
            comandos_sql sql_update = new comandos_sql();
            for (int i = 0; i < listaid.Count(); i++)
            {
                teste_update = sql_update.RetornaUpdate("UPDATE corrente SET situacao = false WHERE empresa_id =" + Empresa_id + " AND record_id =" + listaid[i] + " AND valor = 0");
                if (teste_update > 0)
                {
                    sql_update.RetornaUpdate("UPDATE corrente SET situacao = false WHERE empresa_id =" + Empresa_id + " AND nrocomum =" + listanrocomum[i]);
                }
            }
        }
    }
}
