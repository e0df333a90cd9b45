/*
 * Validates and hands off the payment entries built on this form when the save button is clicked.
 * For some payment forms it first runs btn_gerar_Click. It then checks that the non-deleted rows
 * of dts1.caixa_movimento sum to the amount in txtValor and, for "CARTÃO" forms, that an operator
 * is picked in cb_cartao. After that it calls GeraCaixa and copies dtCaixaMovimento, the amount
 * and the chosen accounts into the calling form's tables, reached through the static instance that
 * the Chamando string selects. Every failure is raised as an exception and shown in one message
 * box, which leaves this form open; only a fully successful pass reaches this.Close().
 */
using System;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using Meus_Controles;

using Mestre;

using nota;
using financeiro;
using compras;
using padrao;
using estoque;

namespace financeiro
{
    public partial class Fa_10_11 : Form_pai2
    {

        /// <summary>
        /// Any exception thrown below, including the validation messages raised on purpose, ends up
        /// in the single catch at the bottom. A failure part-way through a caller branch can leave
        /// that caller's tables partly updated, because nothing already written to them is undone.
        /// </summary>
        private void btn_salvar_Click(object sender, EventArgs e)
        {          
            try
            {
                // Commits any cell still being edited in grid31, so a value the user typed but has
                // not left yet is counted in the sum below.
                grid31.EndEdit();

                // For payment forms containing "TRANSFERENCIA", "PIX", "DEPÓSITO BANCÁRIO" or
                // "CASHBACK", btn_gerar_Click runs automatically before validation, so the user
                // need not press that button first. "PIX PARCELADO" also contains "PIX" and is
                // excluded by the inner test.
                if (forma_pagamento.Contains("TRANSFERENCIA") || forma_pagamento.Contains("PIX") || forma_pagamento.Contains("DEPÓSITO BANCÁRIO") || forma_pagamento.Contains("CASHBACK"))
                {
                    if (!(forma_pagamento.Contains("PIX PARCELADO")))
                    {    
                        // A dummy sender and empty EventArgs are passed, so this only works while
                        // that handler does not depend on its arguments.
                        btn_gerar_Click(new object(), new EventArgs());
                    }
                }

                // With no rows at all in caixa_movimento, the click does nothing: no message, no
                // hand-off and no close.
                if (dts1.caixa_movimento.Rows.Count > 0)
                {
                    double vlr_tot = Math.Round(Convert.ToDouble(txtValor.Text), 2);
                    double vlr_tot_parc = 0;

                    // Rows in the Deleted or Detached state are skipped, because reading a column
                    // of a deleted row throws and a removed instalment must not count toward the
                    // total.
                    for (int i = 0; i < dts1.caixa_movimento.Rows.Count; i++)
                    {
                        if ((dts1.caixa_movimento.Rows[i].RowState != DataRowState.Deleted) &&
                           (dts1.caixa_movimento.Rows[i].RowState != DataRowState.Detached))
                        {
                            // Each instalment is rounded to 2 places before it is added, so 33.333
                            // and 33.337 contribute 33.33 and 33.34.
                            vlr_tot_parc += Math.Round(Convert.ToDouble(dts1.caixa_movimento.Rows[i]["valor"]), 2);
                        }
                    }

                    // The two totals are compared as their default strings rather than
                    // numerically. Both sides must therefore produce the same text; for example
                    // 100 and 100 both become "100", while a sum that carries a binary remainder
                    // from the additions prints differently.
                    if (vlr_tot.ToString() != vlr_tot_parc.ToString())
                    {
                        throw new Exception("Valor total da(s) parcela(s) não coincide com o valor a ser lançado. Verifique!");
                    }
                    else
                    {
                        bool lanca_mov = true;

                        // A card payment form needs an operator chosen in cb_cartao. SelectedIndex
                        // is -1 when nothing is selected, which triggers the message.
                        if (forma_pagamento.Contains("CARTÃO"))
                        {
                            if (cb_cartao.SelectedIndex <= -1)
                            {
                                lanca_mov = false;
                                throw new Exception("Selecione a operadora do cartão!");
                            }
                        }

                        if (lanca_mov)
                        {
                            // GeraCaixa runs only after all validation has passed. The branches
                            // below then read dtCaixaMovimento, so they depend on what it holds
                            // after this call.
                            GeraCaixa();

                            // Chamando names the form that opened this one. Each branch writes
                            // into that form's public static instance, and a value matching no
                            // branch skips straight to Close.
                            if (Chamando == "Fa_10_10")
                            {
                                // The query is deferred: it only runs when ToList is called below,
                                // after the first AcceptChanges.
                                var rows = from r in Fa_10_10.fa_10_10.dt_caixa_movimento.AsEnumerable()
                                           where r.Field<int>("tipo") == tipo_pagto_
                                          select r;

                                // Committing first turns any rows already marked Deleted into
                                // removed rows. Without this, Field<int> would throw when the
                                // query reads "tipo" from a deleted row.
                                Fa_10_10.fa_10_10.dt_caixa_movimento.AcceptChanges();

                                // ToList takes a snapshot of the matching rows before any of them
                                // is deleted, so the deletions do not disturb the enumeration.
                                // Every earlier row of the same payment type tipo_pagto_ is
                                // removed, so saving again replaces those entries instead of
                                // adding to them.
                                foreach (var row in rows.ToList())
                                {
                                    if ((row.RowState != DataRowState.Deleted) && (row.RowState != DataRowState.Detached))
                                    {
                                        row.Delete();
                                    }
                                }

                                // The second commit removes the rows marked Deleted for good, so
                                // they are not merged or saved again.
                                Fa_10_10.fa_10_10.dt_caixa_movimento.AcceptChanges();

                                // preserveChanges is true and MissingSchemaAction.Ignore drops any
                                // column of dtCaixaMovimento that the caller's table lacks, so the
                                // caller's schema stays unchanged.
                                Fa_10_10.fa_10_10.dt_caixa_movimento.Merge(dtCaixaMovimento, true, MissingSchemaAction.Ignore);

                                Fa_10_10.fa_10_10.grid_pagamentos.CurrentRow.Cells["valor"].Value = double.Parse(txtValor.Text);
                                // For the codes 2, 3, 28 and 34 to 37, the operator's key and
                                // display text from cb_cartao are written to the row, so
                                // nome_conta shows the operator name.
                                if (tipo_pagto_ == 2 || tipo_pagto_ == 3 || tipo_pagto_ == 28 || tipo_pagto_ == 34 || tipo_pagto_ == 35 || tipo_pagto_ == 36 || tipo_pagto_ == 37)
                                {
                                    Fa_10_10.fa_10_10.grid_pagamentos.CurrentRow.Cells["cartao_"].Value = cb_cartao.SelectedValue;
                                    Fa_10_10.fa_10_10.grid_pagamentos.CurrentRow.Cells["nome_conta"].Value = cb_cartao.Text;
                                }
                                // auxiliar always takes the account from cbConta, whatever the
                                // payment type. SelectedValue can be null when no account is
                                // chosen.
                                Fa_10_10.fa_10_10.grid_pagamentos.CurrentRow.Cells["auxiliar"].Value = cbConta.SelectedValue;

                                // lanca is set to true for every code except 4, 19, 30, 31 and 32.
                                // For those five it keeps whatever value the grid row already had.
                                if(tipo_pagto_ != 4 && tipo_pagto_ != 19 && tipo_pagto_ != 30 && tipo_pagto_ != 31 && tipo_pagto_ != 32)
                                    Fa_10_10.fa_10_10.grid_pagamentos.CurrentRow.Cells["lanca"].Value = true;

                                // For 19, 31 and 32, nome_conta shows the account from cbConta
                                // instead. These codes never overlap the card codes above, so
                                // nome_conta is written at most once per save.
                                if (tipo_pagto_ == 19 || tipo_pagto_ == 31 || tipo_pagto_ == 32)
                                {
                                    Fa_10_10.fa_10_10.grid_pagamentos.CurrentRow.Cells["nome_conta"].Value = cbConta.Text;
                                }
                            }
                            else if (Chamando == "Nt_02_20")
                            {
                                // Nothing is handed to Nt_02_20 when the amount is zero. For the
                                // other values of Chamando, this branch and the ones after it
                                // still close the form afterwards.
                                if (Convert.ToDouble(txtValor.Text) != 0)
                                {
                                    // GetChanges copies only the rows in the Added state, so
                                    // renumbering the copies below leaves dtCaixaMovimento itself
                                    // untouched. If no row is Added, GetChanges returns null; the
                                    // Rows access then throws, the catch shows the error, and the
                                    // form stays open.
                                    DataTable dtFiltrada = dtCaixaMovimento.GetChanges(DataRowState.Added);
                                    for (int i = 0; i < dtFiltrada.Rows.Count; i++)
                                    {
                                        // Temporary keys are negative and based on the caller's
                                        // current row count. For example, with 3 rows already in
                                        // dtFinanceiro the copies get -1003, -1004 and so on.
                                        // Because each copy's i is added to the count, keys within
                                        // one save never repeat.
                                        dtFiltrada.Rows[i]["record_id"] = (((nota.Nt_02_20.nt_02_20.dtFinanceiro.Rows.Count + i) + 1000) * -1);
                                    }
                                    // MissingSchemaAction.Add lets dtFinanceiro gain any column
                                    // that exists only in the copied rows.
                                    nota.Nt_02_20.nt_02_20.dtFinanceiro.Merge(dtFiltrada, true, MissingSchemaAction.Add);
                                    
                                    bool lanca = false;
                                    // The account from cbConta is stored on Nt_02_00 first. The
                                    // fall-through branch below overwrites it with the cash
                                    // account when the payment type uses neither the account list
                                    // nor a card.
                                    nota.Nt_02_00.nt_02_00.conta_cliente = Convert.ToInt32(cbConta.SelectedValue);
                                    nota.Nt_02_00.nt_02_00.nome_conta_cliente = cbConta.Text;

                                    // Every row of dsTipo is applied to every payment row whose
                                    // tipo matches tipo_pagto_, so a matching row ends up with the
                                    // valor of the last dsTipo row. For example, dsTipo rows of 50
                                    // and 70 leave valor at 70.
                                    for (int l = 0; l < ds.Tables["dsTipo"].Rows.Count; l++)
                                    {
                                        for (int i = 0; i < nota.Nt_02_20.nt_02_20.dsPagamentos.Rows.Count; i++)
                                        {

                                            if (tipo_pagto_.ToString() == nota.Nt_02_20.nt_02_20.dsPagamentos.Rows[i]["tipo"].ToString())
                                            {
                                                // lanca starts false and is never reset, and the
                                                // rows reaching this test all have tipo equal to
                                                // tipo_pagto_. It is therefore true for every update
                                                // exactly when tipo_pagto_ is 5, and false
                                                // otherwise.
                                                if (nota.Nt_02_20.nt_02_20.dsPagamentos.Rows[i]["tipo"].ToString() == "5")
                                                    lanca = true;

                                                // Setting saldo to 0 marks the whole remaining
                                                // balance of this payment type as covered by the
                                                // amount just written.
                                                nota.Nt_02_20.nt_02_20.dsPagamentos.Rows[i]["valor"] = Math.Round(Convert.ToDouble(ds.Tables["dsTipo"].Rows[l]["valor"]), 2);
                                                nota.Nt_02_20.nt_02_20.dsPagamentos.Rows[i]["saldo"] = 0;
                                                nota.Nt_02_20.nt_02_20.dsPagamentos.Rows[i]["lanca"] = lanca;
                                                // Code 5 takes its account from the row currently
                                                // selected in bsContas. This throws if bsContas has
                                                // no current row, because Current is cast without a
                                                // check.
                                                if (tipo_pagto_ == 5)
                                                {
                                                    nota.Nt_02_20.nt_02_20.dsPagamentos.Rows[i]["auxiliar"] = ((DataRowView)bsContas.Current)["auxiliar"].ToString();
                                                    nota.Nt_02_20.nt_02_20.dsPagamentos.Rows[i]["nome_conta"] = ((DataRowView)bsContas.Current)["descricao"].ToString();
                                                }
                                                else if (tipo_pagto_ == 2 || tipo_pagto_ == 3 || tipo_pagto_ == 28 || tipo_pagto_ == 34 || tipo_pagto_ == 35 || tipo_pagto_ == 36 || tipo_pagto_ == 37)
                                                {
                                                    // Card codes take the account from cbConta and
                                                    // record the chosen operator on Nt_02_00.
                                                    // Convert.ToInt32 turns a null SelectedValue into 0.
                                                    nota.Nt_02_20.nt_02_20.dsPagamentos.Rows[i]["auxiliar"] = cbConta.SelectedValue;
                                                    nota.Nt_02_20.nt_02_20.dsPagamentos.Rows[i]["nome_conta"] = cbConta.Text;
                                                    nota.Nt_02_00.nt_02_00.operadora_codigo_cartao = Convert.ToInt32(cb_cartao.SelectedValue);
                                                    nota.Nt_02_00.nt_02_00.operadora_nome_cartao = cb_cartao.Text;
                                                }
                                                else
                                                {
                                                    // Any other code books to the cash account from
                                                    // Nt_02_00's Configuracoes, and the client account
                                                    // fields are switched to that same account.
                                                    nota.Nt_02_20.nt_02_20.dsPagamentos.Rows[i]["auxiliar"] = nota.Nt_02_00.nt_02_00.Configuracoes.Conta_caixa;
                                                    nota.Nt_02_20.nt_02_20.dsPagamentos.Rows[i]["nome_conta"] = nota.Nt_02_00.nt_02_00.Configuracoes.Nome_conta_caixa;
                                                    nota.Nt_02_00.nt_02_00.conta_cliente = Convert.ToInt32(nota.Nt_02_00.nt_02_00.Configuracoes.Conta_caixa);
                                                    nota.Nt_02_00.nt_02_00.nome_conta_cliente = nota.Nt_02_00.nt_02_00.Configuracoes.Nome_conta_caixa;
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                            else if (Chamando == "Nt_08_20")
                            {
                                // Same hand-off as the Nt_02_20 branch, aimed at Nt_08_20 and
                                // Nt_08_00, with one addition: the operator details are stamped
                                // onto the copied rows before they are merged.
                                if (Convert.ToDouble(txtValor.Text) != 0)
                                {
                                    DataTable dtFiltrada = dtCaixaMovimento.GetChanges(DataRowState.Added);
                                    for (int i = 0; i < dtFiltrada.Rows.Count; i++)
                                    {
                                        // Same negative key scheme as above, counted from
                                        // Nt_08_20's dtFinanceiro.
                                        dtFiltrada.Rows[i]["record_id"] = (((nota.Nt_08_20.nt_08_20.dtFinanceiro.Rows.Count + i) + 1000) * -1);

                                        // The operator test uses each copied row's own tipo, not
                                        // tipo_pagto_, so only the card rows in the copy receive
                                        // operator data.
                                        if (Convert.ToInt32(dtFiltrada.Rows[i]["tipo"]) == 2 || Convert.ToInt32(dtFiltrada.Rows[i]["tipo"]) == 3 || Convert.ToInt32(dtFiltrada.Rows[i]["tipo"]) == 28 || Convert.ToInt32(dtFiltrada.Rows[i]["tipo"]) == 34 || Convert.ToInt32(dtFiltrada.Rows[i]["tipo"]) == 35 || Convert.ToInt32(dtFiltrada.Rows[i]["tipo"]) == 36 || Convert.ToInt32(dtFiltrada.Rows[i]["tipo"]) == 37)
                                        {
                                            // The filter is built by string concatenation with
                                            // cb_cartao's value. When no record_id matches, drC is
                                            // empty and the row keeps its operator columns as they
                                            // were.
                                            DataRow[] drC = dt_cartoes_emp_clientes.Select("record_id = " + cb_cartao.SelectedValue);
                                            if (drC.Length > 0)
                                            {
                                                // The operator's key, its cgc_cic value and its name
                                                // are copied onto the row. The target columns must
                                                // already exist in the copied table, or assigning
                                                // them throws.
                                                dtFiltrada.Rows[i]["operadora_cartao"] = drC[0]["record_id"];
                                                dtFiltrada.Rows[i]["cnpj_operadora_cartao"] = drC[0]["cgc_cic"];
                                                dtFiltrada.Rows[i]["operadora_nome_cartao"] = drC[0]["nome"];
                                            }
                                        }
                                    }
                                    // The copies are merged only after the operator columns are
                                    // filled, so dtFinanceiro receives rows that already carry
                                    // that data.
                                    nota.Nt_08_20.nt_08_20.dtFinanceiro.Merge(dtFiltrada, true, MissingSchemaAction.Add);
                                    bool lanca = false;
                                    nota.Nt_08_00.nt_08_00.conta_cliente = Convert.ToInt32(cbConta.SelectedValue);
                                    nota.Nt_08_00.nt_08_00.nome_conta_cliente = cbConta.Text;

                                    // Same last-row-wins loop and lanca rule as the Nt_02_20
                                    // branch, applied to Nt_08_20's dsPagamentos.
                                    for (int l = 0; l < ds.Tables["dsTipo"].Rows.Count; l++)
                                    {
                                        for (int i = 0; i < nota.Nt_08_20.nt_08_20.dsPagamentos.Rows.Count; i++)
                                        {

                                            if (tipo_pagto_.ToString() == nota.Nt_08_20.nt_08_20.dsPagamentos.Rows[i]["tipo"].ToString())
                                            {
                                                if (nota.Nt_08_20.nt_08_20.dsPagamentos.Rows[i]["tipo"].ToString() == "5")
                                                    lanca = true;

                                                nota.Nt_08_20.nt_08_20.dsPagamentos.Rows[i]["valor"] = Math.Round(Convert.ToDouble(ds.Tables["dsTipo"].Rows[l]["valor"]), 2);
                                                nota.Nt_08_20.nt_08_20.dsPagamentos.Rows[i]["saldo"] = 0;
                                                nota.Nt_08_20.nt_08_20.dsPagamentos.Rows[i]["lanca"] = lanca;
                                                if (tipo_pagto_ == 5)
                                                {
                                                    nota.Nt_08_20.nt_08_20.dsPagamentos.Rows[i]["auxiliar"] = ((DataRowView)bsContas.Current)["auxiliar"].ToString();
                                                    nota.Nt_08_20.nt_08_20.dsPagamentos.Rows[i]["nome_conta"] = ((DataRowView)bsContas.Current)["descricao"].ToString();
                                                }
                                                else if (tipo_pagto_ == 2 || tipo_pagto_ == 3 || tipo_pagto_ == 28 || tipo_pagto_ == 34 || tipo_pagto_ == 35 || tipo_pagto_ == 36 || tipo_pagto_ == 37)
                                                {
                                                    nota.Nt_08_20.nt_08_20.dsPagamentos.Rows[i]["auxiliar"] = cbConta.SelectedValue;
                                                    nota.Nt_08_20.nt_08_20.dsPagamentos.Rows[i]["nome_conta"] = cbConta.Text;
                                                    // The chosen operator is stored on Nt_08_00 for card
                                                    // codes, just as it is stored on Nt_02_00 in the
                                                    // branch above.
                                                    nota.Nt_08_00.nt_08_00.operadora_codigo_cartao = Convert.ToInt32(cb_cartao.SelectedValue);
                                                    nota.Nt_08_00.nt_08_00.operadora_nome_cartao = cb_cartao.Text;
                                                }
                                                else
                                                {
                                                    // The cash account comes from Nt_08_00's own
                                                    // Configuracoes, which is also copied into its
                                                    // client account fields.
                                                    nota.Nt_08_20.nt_08_20.dsPagamentos.Rows[i]["auxiliar"] = nota.Nt_08_00.nt_08_00.Configuracoes.Conta_caixa;
                                                    nota.Nt_08_20.nt_08_20.dsPagamentos.Rows[i]["nome_conta"] = nota.Nt_08_00.nt_08_00.Configuracoes.Nome_conta_caixa;
                                                    nota.Nt_08_00.nt_08_00.conta_cliente = Convert.ToInt32(nota.Nt_08_00.nt_08_00.Configuracoes.Conta_caixa);
                                                    nota.Nt_08_00.nt_08_00.nome_conta_cliente = nota.Nt_08_00.nt_08_00.Configuracoes.Nome_conta_caixa;
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                            else if (Chamando == "Fn_19_00")
                            {
                                // Fn_19_00 gets the same hand-off, but SomaParcelas runs after
                                // this block even when the amount is zero.
                                if (Convert.ToDouble(txtValor.Text) != 0)
                                {
                                    DataTable dtFiltrada = dtCaixaMovimento.GetChanges(DataRowState.Added);
                                    for (int i = 0; i < dtFiltrada.Rows.Count; i++)
                                    {
                                        // The keys are assigned in their own pass, before the
                                        // operator pass below. The result is the same as the
                                        // single loop used in the Nt_08_20 branch.
                                        dtFiltrada.Rows[i]["record_id"] = (((financeiro2.Fn_19_00.fn_19_00.dtFinanceiro.Rows.Count + i) + 1000) * -1);
                                    }
                                    // Same per-row operator lookup as in the Nt_08_20 branch.
                                    for (int i = 0; i < dtFiltrada.Rows.Count; i++)
                                    {
                                        if (Convert.ToInt32(dtFiltrada.Rows[i]["tipo"]) == 2 || Convert.ToInt32(dtFiltrada.Rows[i]["tipo"]) == 3 || Convert.ToInt32(dtFiltrada.Rows[i]["tipo"]) == 28 || Convert.ToInt32(dtFiltrada.Rows[i]["tipo"]) == 34 || Convert.ToInt32(dtFiltrada.Rows[i]["tipo"]) == 35 || Convert.ToInt32(dtFiltrada.Rows[i]["tipo"]) == 36 || Convert.ToInt32(dtFiltrada.Rows[i]["tipo"]) == 37)
                                        {
                                            DataRow[] drC = dt_cartoes_emp_clientes.Select("record_id = " + cb_cartao.SelectedValue);
                                            if (drC.Length > 0)
                                            {
                                                dtFiltrada.Rows[i]["operadora_cartao"] = drC[0]["record_id"];
                                                dtFiltrada.Rows[i]["cnpj_operadora_cartao"] = drC[0]["cgc_cic"];
                                                dtFiltrada.Rows[i]["operadora_nome_cartao"] = drC[0]["nome"];
                                            }
                                        }
                                    }
                                    // Merging after both passes means dtFinanceiro receives the
                                    // copies with their keys and operator data already set.
                                    financeiro2.Fn_19_00.fn_19_00.dtFinanceiro.Merge(dtFiltrada, true, MissingSchemaAction.Add);
                                    bool lanca = false;
                                    financeiro2.Fn_19_00.fn_19_00.conta_cliente = Convert.ToInt32(cbConta.SelectedValue);
                                    financeiro2.Fn_19_00.fn_19_00.nome_conta_cliente = cbConta.Text;

                                    for (int l = 0; l < ds.Tables["dsTipo"].Rows.Count; l++)
                                    {
                                        // Payment rows here live in dtPagamentos, but the same
                                        // last-row-wins and lanca rules apply.
                                        for (int i = 0; i < financeiro2.Fn_19_00.fn_19_00.dtPagamentos.Rows.Count; i++)
                                        {

                                            if (tipo_pagto_.ToString() == financeiro2.Fn_19_00.fn_19_00.dtPagamentos.Rows[i]["tipo"].ToString())
                                            {
                                                if (financeiro2.Fn_19_00.fn_19_00.dtPagamentos.Rows[i]["tipo"].ToString() == "5")
                                                    lanca = true;

                                                financeiro2.Fn_19_00.fn_19_00.dtPagamentos.Rows[i]["valor"] = Math.Round(Convert.ToDouble(ds.Tables["dsTipo"].Rows[l]["valor"]), 2);
                                                financeiro2.Fn_19_00.fn_19_00.dtPagamentos.Rows[i]["saldo"] = 0;
                                                financeiro2.Fn_19_00.fn_19_00.dtPagamentos.Rows[i]["lanca"] = lanca;
                                                if (tipo_pagto_ == 5)
                                                {
                                                    financeiro2.Fn_19_00.fn_19_00.dtPagamentos.Rows[i]["auxiliar"] = ((DataRowView)bsContas.Current)["auxiliar"].ToString();
                                                    financeiro2.Fn_19_00.fn_19_00.dtPagamentos.Rows[i]["nome_conta"] = ((DataRowView)bsContas.Current)["descricao"].ToString();
                                                }
                                                else if (tipo_pagto_ == 2 || tipo_pagto_ == 3 || tipo_pagto_ == 28 || tipo_pagto_ == 34 || tipo_pagto_ == 35 || tipo_pagto_ == 36 || tipo_pagto_ == 37)
                                                {
                                                    financeiro2.Fn_19_00.fn_19_00.dtPagamentos.Rows[i]["auxiliar"] = cbConta.SelectedValue;
                                                    financeiro2.Fn_19_00.fn_19_00.dtPagamentos.Rows[i]["nome_conta"] = cbConta.Text;
                                                    financeiro2.Fn_19_00.fn_19_00.operadora_codigo_cartao = Convert.ToInt32(cb_cartao.SelectedValue);
                                                    financeiro2.Fn_19_00.fn_19_00.operadora_nome_cartao = cb_cartao.Text;

                                                    // Besides the form-level fields, the card operator
                                                    // is written into the payment row itself. Its CNPJ
                                                    // is then looked up by the key just written.
                                                    financeiro2.Fn_19_00.fn_19_00.dtPagamentos.Rows[i]["operadora_cartao"] = Convert.ToInt32(cb_cartao.SelectedValue);
                                                    financeiro2.Fn_19_00.fn_19_00.dtPagamentos.Rows[i]["operadora_nome_cartao"] = cb_cartao.Text;
                                                    // The filter reads back the operadora_cartao value
                                                    // set on the line above. A null SelectedValue stored
                                                    // 0 there, and then only a record_id of 0 could
                                                    // match.
                                                    DataRow[] drC = dt_cartoes_emp_clientes.Select("record_id = " + financeiro2.Fn_19_00.fn_19_00.dtPagamentos.Rows[i]["operadora_cartao"]);
                                                    if (drC.Length > 0)
                                                        financeiro2.Fn_19_00.fn_19_00.dtPagamentos.Rows[i]["cnpj_operadora_cartao"] = drC[0]["cgc_cic"].ToString();
                                                }
                                                else
                                                {
                                                    // Fn_19_00 supplies its own cash account through
                                                    // aux_conta_caixa and nome_conta_caixa, instead of
                                                    // using a Configuracoes object.
                                                    financeiro2.Fn_19_00.fn_19_00.dtPagamentos.Rows[i]["auxiliar"] = financeiro2.Fn_19_00.fn_19_00.aux_conta_caixa;
                                                    financeiro2.Fn_19_00.fn_19_00.dtPagamentos.Rows[i]["nome_conta"] = financeiro2.Fn_19_00.fn_19_00.nome_conta_caixa;

                                                    financeiro2.Fn_19_00.fn_19_00.conta_cliente = Convert.ToInt32(financeiro2.Fn_19_00.fn_19_00.aux_conta_caixa);
                                                    financeiro2.Fn_19_00.fn_19_00.nome_conta_cliente = financeiro2.Fn_19_00.fn_19_00.nome_conta_caixa;
                                                }
                                            }
                                        }
                                    }
                                }

                                // SomaParcelas is called on every save that reaches this branch,
                                // including zero-amount ones. That lets Fn_19_00 refresh from
                                // whatever its tables now hold.
                                financeiro2.Fn_19_00.fn_19_00.SomaParcelas();
                            }
                            else if (Chamando == "Fa_10_12")
                            {
                                // Unlike the other branches, Fa_10_12 has its earlier rows of this
                                // payment type removed from dtFinanceiro before the new ones are
                                // merged in.
                                if (Convert.ToDouble(txtValor.Text) != 0)
                                {
                                    DataTable dtFiltrada = dtCaixaMovimento.GetChanges(DataRowState.Added);
                                    for (int i = 0; i < dtFiltrada.Rows.Count; i++)
                                    {
                                        // The keys are computed before the clean-up below, so the
                                        // count includes the rows about to be dropped. For
                                        // example, 5 rows of which 2 match give -1005, -1006 and
                                        // so on.
                                        dtFiltrada.Rows[i]["record_id"] = (((nota.Fa_10_12.fa_10_12.dtFinanceiro.Rows.Count + i) + 1000) * -1);
                                    }

                                    // The filter keeps every row whose tipo differs from
                                    // tipo_pagto_, and ToTable copies them into a separate table
                                    // before the originals are cleared.
                                    DataView dvdtFinanceiro = new DataView(nota.Fa_10_12.fa_10_12.dtFinanceiro);
                                    dvdtFinanceiro.RowFilter = "tipo <> " + tipo_pagto_.ToString();
                                    DataTable dtdtFinanceiro = dvdtFinanceiro.ToTable();
                                    // Rows.Clear removes the rows outright instead of marking them
                                    // Deleted, so the removed entries leave no deleted row behind
                                    // in this table.
                                    nota.Fa_10_12.fa_10_12.dtFinanceiro.Rows.Clear();

                                    // The rows of the other payment types are put back. The net
                                    // effect is that dtFinanceiro holds everything except the old
                                    // rows of tipo_pagto_.
                                    nota.Fa_10_12.fa_10_12.dtFinanceiro.Merge(dtdtFinanceiro, true, MissingSchemaAction.Add);

                                    // Same per-row operator lookup as in the Nt_08_20 branch.
                                    for (int i = 0; i < dtFiltrada.Rows.Count; i++)
                                    {
                                        if (Convert.ToInt32(dtFiltrada.Rows[i]["tipo"]) == 2 || Convert.ToInt32(dtFiltrada.Rows[i]["tipo"]) == 3 || Convert.ToInt32(dtFiltrada.Rows[i]["tipo"]) == 28 || Convert.ToInt32(dtFiltrada.Rows[i]["tipo"]) == 34 || Convert.ToInt32(dtFiltrada.Rows[i]["tipo"]) == 35 || Convert.ToInt32(dtFiltrada.Rows[i]["tipo"]) == 36 || Convert.ToInt32(dtFiltrada.Rows[i]["tipo"]) == 37)
                                        {
                                            DataRow[] drC = dt_cartoes_emp_clientes.Select("record_id = " + cb_cartao.SelectedValue);
                                            if (drC.Length > 0)
                                            {
                                                dtFiltrada.Rows[i]["operadora_cartao"] = drC[0]["record_id"];
                                                dtFiltrada.Rows[i]["cnpj_operadora_cartao"] = drC[0]["cgc_cic"];
                                                dtFiltrada.Rows[i]["operadora_nome_cartao"] = drC[0]["nome"];
                                            }
                                        }
                                    }
                                    // The new rows for tipo_pagto_ go in last, after the old ones
                                    // were filtered out, so saving twice does not duplicate them.
                                    nota.Fa_10_12.fa_10_12.dtFinanceiro.Merge(dtFiltrada, true, MissingSchemaAction.Add);
                                    bool lanca = false;

                                    for (int l = 0; l < ds.Tables["dsTipo"].Rows.Count; l++)
                                    {
                                        // Same last-row-wins loop as above. This branch does not
                                        // change any client account fields on the caller.
                                        for (int i = 0; i < nota.Fa_10_12.fa_10_12.dsPagamentos.Rows.Count; i++)
                                        {

                                            if (tipo_pagto_.ToString() == nota.Fa_10_12.fa_10_12.dsPagamentos.Rows[i]["tipo"].ToString())
                                            {
                                                if (nota.Fa_10_12.fa_10_12.dsPagamentos.Rows[i]["tipo"].ToString() == "5")
                                                    lanca = true;

                                                nota.Fa_10_12.fa_10_12.dsPagamentos.Rows[i]["valor"] = Math.Round(Convert.ToDouble(ds.Tables["dsTipo"].Rows[l]["valor"]), 2);
                                                nota.Fa_10_12.fa_10_12.dsPagamentos.Rows[i]["saldo"] = 0;
                                                nota.Fa_10_12.fa_10_12.dsPagamentos.Rows[i]["lanca"] = lanca;
                                                if (tipo_pagto_ == 5)
                                                {
                                                    nota.Fa_10_12.fa_10_12.dsPagamentos.Rows[i]["auxiliar"] = ((DataRowView)bsContas.Current)["auxiliar"].ToString();
                                                    nota.Fa_10_12.fa_10_12.dsPagamentos.Rows[i]["nome_conta"] = ((DataRowView)bsContas.Current)["descricao"].ToString();
                                                }
                                                else if (tipo_pagto_ == 2 || tipo_pagto_ == 3 || tipo_pagto_ == 28 || tipo_pagto_ == 34 || tipo_pagto_ == 35 || tipo_pagto_ == 36 || tipo_pagto_ == 37)
                                                {
                                                    // Card codes write the account and the operator key
                                                    // and name straight into the payment row, then look
                                                    // up its CNPJ by that key.
                                                    nota.Fa_10_12.fa_10_12.dsPagamentos.Rows[i]["auxiliar"] = cbConta.SelectedValue;
                                                    nota.Fa_10_12.fa_10_12.dsPagamentos.Rows[i]["nome_conta"] = cbConta.Text;
                                                    nota.Fa_10_12.fa_10_12.dsPagamentos.Rows[i]["operadora_cartao"] = Convert.ToInt32(cb_cartao.SelectedValue);
                                                    nota.Fa_10_12.fa_10_12.dsPagamentos.Rows[i]["operadora_nome_cartao"] = cb_cartao.Text;

                                                    // As in the Fn_19_00 branch, the lookup reads back
                                                    // the operator key just written to the row.
                                                    DataRow[] drC = dt_cartoes_emp_clientes.Select("record_id = " + nota.Fa_10_12.fa_10_12.dsPagamentos.Rows[i]["operadora_cartao"]);
                                                    if (drC.Length > 0)
                                                        nota.Fa_10_12.fa_10_12.dsPagamentos.Rows[i]["cnpj_operadora_cartao"] = drC[0]["cgc_cic"].ToString();
                                                }
                                                else
                                                {
                                                    // The cash account for Fa_10_12 is read from
                                                    // Nt_02_00's Configuracoes, so that instance must
                                                    // exist when this form is called from Fa_10_12.
                                                    nota.Fa_10_12.fa_10_12.dsPagamentos.Rows[i]["auxiliar"] = nota.Nt_02_00.nt_02_00.Configuracoes.Conta_caixa;
                                                    nota.Fa_10_12.fa_10_12.dsPagamentos.Rows[i]["nome_conta"] = nota.Nt_02_00.nt_02_00.Configuracoes.Nome_conta_caixa;
                                                }
                                            }
                                        }
                                    }
                                }

                                // calcula_grid runs on every save that reaches this branch, zero
                                // amount included, after the tables above are updated.
                                nota.Fa_10_12.fa_10_12.calcula_grid();
                            }
                            else if (Chamando == "Cp_01_20")
                            {
                                // Cp_01_20 gets the basic hand-off: keyed copies merged into
                                // dtFinanceiro and the matching payment rows updated, with no
                                // operator columns and no client account fields.
                                if (Convert.ToDouble(txtValor.Text) != 0)
                                {
                                    DataTable dtFiltrada = dtCaixaMovimento.GetChanges(DataRowState.Added);
                                    for (int i = 0; i < dtFiltrada.Rows.Count; i++)
                                    {
                                        dtFiltrada.Rows[i]["record_id"] = (((nota.Cp_01_20.cp_01_20.dtFinanceiro.Rows.Count + i) + 1000) * -1);
                                    }
                                    // The merge happens straight after keying, because this branch
                                    // adds no operator data to the copies.
                                    nota.Cp_01_20.cp_01_20.dtFinanceiro.Merge(dtFiltrada, true, MissingSchemaAction.Add);
                                    
                                    bool lanca = false;
                                    // Same last-row-wins loop and lanca rule as the earlier
                                    // branches.
                                    for (int l = 0; l < ds.Tables["dsTipo"].Rows.Count; l++)
                                    {
                                        for (int i = 0; i < nota.Cp_01_20.cp_01_20.dsPagamentos.Rows.Count; i++)
                                        {

                                            if (tipo_pagto_.ToString() == nota.Cp_01_20.cp_01_20.dsPagamentos.Rows[i]["tipo"].ToString())
                                            {
                                                if (nota.Cp_01_20.cp_01_20.dsPagamentos.Rows[i]["tipo"].ToString() == "5")
                                                    lanca = true;

                                                nota.Cp_01_20.cp_01_20.dsPagamentos.Rows[i]["valor"] = Math.Round(Convert.ToDouble(ds.Tables["dsTipo"].Rows[l]["valor"]), 2);
                                                nota.Cp_01_20.cp_01_20.dsPagamentos.Rows[i]["saldo"] = 0;
                                                nota.Cp_01_20.cp_01_20.dsPagamentos.Rows[i]["lanca"] = lanca;
                                                if (tipo_pagto_ == 5)
                                                {
                                                    nota.Cp_01_20.cp_01_20.dsPagamentos.Rows[i]["auxiliar"] = ((DataRowView)bsContas.Current)["auxiliar"].ToString();
                                                    nota.Cp_01_20.cp_01_20.dsPagamentos.Rows[i]["nome_conta"] = ((DataRowView)bsContas.Current)["descricao"].ToString();
                                                }
                                                else if (tipo_pagto_ == 2 || tipo_pagto_ == 3 || tipo_pagto_ == 28 || tipo_pagto_ == 34 || tipo_pagto_ == 35 || tipo_pagto_ == 36 || tipo_pagto_ == 37)
                                                {
                                                    nota.Cp_01_20.cp_01_20.dsPagamentos.Rows[i]["auxiliar"] = cbConta.SelectedValue;
                                                    // For card codes, nome_conta takes the operator text
                                                    // from cb_cartao while auxiliar takes the account
                                                    // from cbConta.
                                                    nota.Cp_01_20.cp_01_20.dsPagamentos.Rows[i]["nome_conta"] = cb_cartao.Text;
                                                }
                                                else
                                                {
                                                    // The cash account comes from Cp_01_00's
                                                    // aux_conta_caixa and Nome_conta_caixa.
                                                    nota.Cp_01_20.cp_01_20.dsPagamentos.Rows[i]["auxiliar"] = nota.Cp_01_00.cp_01_00.aux_conta_caixa;
                                                    nota.Cp_01_20.cp_01_20.dsPagamentos.Rows[i]["nome_conta"] = nota.Cp_01_00.cp_01_00.Nome_conta_caixa;
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                            else if (Chamando == "Cp_06_20")
                            {
                                // Cp_06_20 repeats the Cp_01_20 hand-off against its own tables.
                                if (Convert.ToDouble(txtValor.Text) != 0)
                                {
                                    DataTable dtFiltrada = dtCaixaMovimento.GetChanges(DataRowState.Added);
                                    for (int i = 0; i < dtFiltrada.Rows.Count; i++)
                                    {
                                        dtFiltrada.Rows[i]["record_id"] = (((nota.Cp_06_20.cp_06_20.dtFinanceiro.Rows.Count + i) + 1000) * -1);
                                    }
                                    nota.Cp_06_20.cp_06_20.dtFinanceiro.Merge(dtFiltrada, true, MissingSchemaAction.Add);

                                    bool lanca = false;
                                    // Same last-row-wins loop and lanca rule as the earlier
                                    // branches.
                                    for (int l = 0; l < ds.Tables["dsTipo"].Rows.Count; l++)
                                    {
                                        for (int i = 0; i < nota.Cp_06_20.cp_06_20.dsPagamentos.Rows.Count; i++)
                                        {

                                            if (tipo_pagto_.ToString() == nota.Cp_06_20.cp_06_20.dsPagamentos.Rows[i]["tipo"].ToString())
                                            {
                                                if (nota.Cp_06_20.cp_06_20.dsPagamentos.Rows[i]["tipo"].ToString() == "5")
                                                    lanca = true;

                                                nota.Cp_06_20.cp_06_20.dsPagamentos.Rows[i]["valor"] = Math.Round(Convert.ToDouble(ds.Tables["dsTipo"].Rows[l]["valor"]), 2);
                                                nota.Cp_06_20.cp_06_20.dsPagamentos.Rows[i]["saldo"] = 0;
                                                nota.Cp_06_20.cp_06_20.dsPagamentos.Rows[i]["lanca"] = lanca;
                                                if (tipo_pagto_ == 5)
                                                {
                                                    nota.Cp_06_20.cp_06_20.dsPagamentos.Rows[i]["auxiliar"] = ((DataRowView)bsContas.Current)["auxiliar"].ToString();
                                                    nota.Cp_06_20.cp_06_20.dsPagamentos.Rows[i]["nome_conta"] = ((DataRowView)bsContas.Current)["descricao"].ToString();
                                                }
                                                else if (tipo_pagto_ == 2 || tipo_pagto_ == 3 || tipo_pagto_ == 28 || tipo_pagto_ == 34 || tipo_pagto_ == 35 || tipo_pagto_ == 36 || tipo_pagto_ == 37)
                                                {
                                                    nota.Cp_06_20.cp_06_20.dsPagamentos.Rows[i]["auxiliar"] = cbConta.SelectedValue;
                                                    // As in the Cp_01_20 branch, nome_conta shows the
                                                    // operator text while auxiliar holds the cbConta
                                                    // account.
                                                    nota.Cp_06_20.cp_06_20.dsPagamentos.Rows[i]["nome_conta"] = cb_cartao.Text;
                                                }
                                                else
                                                {
                                                    // Cp_06_20 also books to Cp_01_00's cash account, so
                                                    // that instance must exist when this form is called
                                                    // from Cp_06_20.
                                                    nota.Cp_06_20.cp_06_20.dsPagamentos.Rows[i]["auxiliar"] = nota.Cp_01_00.cp_01_00.aux_conta_caixa;
                                                    nota.Cp_06_20.cp_06_20.dsPagamentos.Rows[i]["nome_conta"] = nota.Cp_01_00.cp_01_00.Nome_conta_caixa;
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                            else if (Chamando == "Fn_06_30")
                            {
                                // Fn_06_30 repeats the basic hand-off. Its payment rows are
                                // reached through the "dsPagamentos" table of its ds DataSet.
                                if (Convert.ToDouble(txtValor.Text) != 0)
                                {
                                    DataTable dtFiltrada = dtCaixaMovimento.GetChanges(DataRowState.Added);
                                    for (int i = 0; i < dtFiltrada.Rows.Count; i++)
                                    {
                                        dtFiltrada.Rows[i]["record_id"] = (((financeiro2.Fn_06_30.fn_06_30.dtFinanceiro.Rows.Count + i) + 1000) * -1);
                                    }
                                    financeiro2.Fn_06_30.fn_06_30.dtFinanceiro.Merge(dtFiltrada, true, MissingSchemaAction.Add);

                                    bool lanca = false;
                                    for (int l = 0; l < ds.Tables["dsTipo"].Rows.Count; l++)
                                    {
                                        // Looking the table up by name means a missing
                                        // "dsPagamentos" table makes Tables return null, and the
                                        // Rows access then throws into the catch.
                                        for (int i = 0; i < financeiro2.Fn_06_30.fn_06_30.ds.Tables["dsPagamentos"].Rows.Count; i++)
                                        {

                                            if (tipo_pagto_.ToString() == financeiro2.Fn_06_30.fn_06_30.ds.Tables["dsPagamentos"].Rows[i]["tipo"].ToString())
                                            {
                                                if (financeiro2.Fn_06_30.fn_06_30.ds.Tables["dsPagamentos"].Rows[i]["tipo"].ToString() == "5")
                                                    lanca = true;

                                                financeiro2.Fn_06_30.fn_06_30.ds.Tables["dsPagamentos"].Rows[i]["valor"] = Math.Round(Convert.ToDouble(ds.Tables["dsTipo"].Rows[l]["valor"]), 2);
                                                financeiro2.Fn_06_30.fn_06_30.ds.Tables["dsPagamentos"].Rows[i]["saldo"] = 0;
                                                financeiro2.Fn_06_30.fn_06_30.ds.Tables["dsPagamentos"].Rows[i]["lanca"] = lanca;
                                                if (tipo_pagto_ == 5)
                                                {
                                                    financeiro2.Fn_06_30.fn_06_30.ds.Tables["dsPagamentos"].Rows[i]["auxiliar"] = ((DataRowView)bsContas.Current)["auxiliar"].ToString();
                                                    financeiro2.Fn_06_30.fn_06_30.ds.Tables["dsPagamentos"].Rows[i]["nome_conta"] = ((DataRowView)bsContas.Current)["descricao"].ToString();
                                                }
                                                else if (tipo_pagto_ == 2 || tipo_pagto_ == 3 || tipo_pagto_ == 28 || tipo_pagto_ == 34 || tipo_pagto_ == 35 || tipo_pagto_ == 36 || tipo_pagto_ == 37)
                                                {
                                                    // As in the Cp branches, card codes pair the cbConta
                                                    // account with the cb_cartao operator text.
                                                    financeiro2.Fn_06_30.fn_06_30.ds.Tables["dsPagamentos"].Rows[i]["auxiliar"] = cbConta.SelectedValue;
                                                    financeiro2.Fn_06_30.fn_06_30.ds.Tables["dsPagamentos"].Rows[i]["nome_conta"] = cb_cartao.Text;
                                                }
                                                else
                                                {
                                                    // The fallback account for Fn_06_30 is its
                                                    // aux_conta_dinheiro and desc_conta_dinheiro pair.
                                                    financeiro2.Fn_06_30.fn_06_30.ds.Tables["dsPagamentos"].Rows[i]["auxiliar"] = financeiro2.Fn_06_30.fn_06_30.aux_conta_dinheiro;
                                                    financeiro2.Fn_06_30.fn_06_30.ds.Tables["dsPagamentos"].Rows[i]["nome_conta"] = financeiro2.Fn_06_30.fn_06_30.desc_conta_dinheiro;
                                                }
                                            }
                                        }
                                    }
                                }
                            }

                            // The form closes only when every step above finished without an
                            // exception, including when Chamando matched none of the branches.
                            this.Close();

                        }



                    }
                }

            }
            catch (Exception erro)
            {
                // Every failure is shown with its message text in a warning box, and the form
                // stays open so the user can correct the entries and save again.
                MessageBox.Show(erro.Message, "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
        }
    }
}
