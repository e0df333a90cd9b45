/*
 * Turns an amount typed on the form into installment rows in dts1.caixa_movimento, and handles the
 * PIX part of the same payment screen. btn_gerar_Click clears the table and builds rows on one of
 * three schedules: a fixed interval in days, a fixed day of the month, or the day offsets of a
 * plan in dts4.planos_condicoes. On every schedule the split is rounded to cents and the remainder
 * is moved into the last row. For PIX, keys are loaded from the company's bank accounts and the
 * payload is rebuilt through GerarPix whenever the key, key type or amount changes;
 * botaoGrad22_Click then starts timerPagtoPix, which polls the bank until payment, timeout or
 * stop. btn_dados_cheque is enabled only after rows were generated, and it rewrites their bank and
 * cheque fields.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using Mestre;
using Meus_Controles;
using Meus_Controles.botoes;
using Meus_Controles.texto;
using Meus_Controles.classes;
using Mestre.classes;
using System.Data.SqlTypes;
using Npgsql;
using Mestre.classes.qrcode;


namespace financeiro
{
    public partial class Fa_10_11 : Form_pai2
    {
        /// <summary>
        /// Rebuilds the installment table from scratch. It runs only when txtValor is non-empty,
        /// greater than zero and not above total_pedido_; otherwise txtValor is reset to
        /// valor_diferenca_ and a tooltip explains why. Inside, each checked radio (radioParcelas,
        /// radioDiaFixo, radioPlano) runs its own block. Every block refuses counts above
        /// ParcelaEmpresa and re-enables btn_dados_cheque only when rows were produced.
        /// </summary>
        private void btn_gerar_Click(object sender, EventArgs e)
        {
            // Reset before especificos may run, so that the numbering shift added to iParcela only
            // reflects rows created during this click.
            parcelas_criadas = 0;
            // Rows from any earlier click are discarded, so each click replaces the schedule
            // instead of appending to it.
            this.dts1.caixa_movimento.Rows.Clear();
            btn_dados_cheque.Enabled = false;
            decimal gravado = 0;
            decimal diferenca = 0;
            decimal vlr = total_pedido_;
            decimal iValor = 0;
            decimal valor_diferenca = 0;

            int iParcela = 1;
            int ContCheq = 0;
            // Masked inputs show '_' as a placeholder, so a field holding only underscores counts
            // as empty and becomes 0 or "0"; any other non-numeric text in txtCheque makes
            // Convert.ToInt32 throw.
            int iCheque = txtCheque.Text.Trim('_').Length == 0 ? 0 : Convert.ToInt32(txtCheque.Text);
            string icodigo_autorizacao = txtCodigoAutorizacao.Text.Trim();
            string iBanco = txtBanco.Text.Trim('_').Length == 0 ? "0" : txtBanco.Text;
            string iAgencia = txtAgencia.Text.Trim('_').Length == 0 ? "0" : txtAgencia.Text;
            string iConta = txtConta.Text.Trim('_').Length == 0 ? "0" : txtConta.Text;
            // For these payment types the account comes from the cbConta selection rather than
            // from the typed txtConta field.
            if ((tipo_pagto_ == 2 || tipo_pagto_ == 3 || tipo_pagto_ == 28 || tipo_pagto_ == 34 || tipo_pagto_ == 35 || tipo_pagto_ == 36) || tipo_pagto_ == 37)
                iConta = cbConta.SelectedValue.ToString();
            // Default DateTime values that each schedule below overwrites before use.
            DateTime Data_lancamento = new DateTime();
            DateTime MesAno = new DateTime();
            DateTime DiaFixo = new DateTime();
            // Blank day and interval fields fall back to "30" and are written back to the form, so
            // the user sees the values actually used.
            if (string.IsNullOrEmpty(txtDiaFixo.Text)) txtDiaFixo.Text = "30";
            if (string.IsNullOrEmpty(txtIntervalo.Text)) txtIntervalo.Text = "30";
            if (!string.IsNullOrEmpty(txtValor.Text))
            {
                if (decimal.Parse(txtValor.Text) > decimal.Zero)
                {
                    if (decimal.Parse(txtValor.Text) <= total_pedido_)
                    {
                        // Schedules count from dateInicio when ckInicio is checked, otherwise from
                        // today.
                        Data_lancamento = ckInicio.Checked ? dateInicio.Value : DateTime.Today;
                        if (radioParcelas.Checked)
                        {
                            // An empty or zero txtCondicao silently skips this block with no
                            // message.
                            if (txtCondicao.Text.Trim().Length > 0 && int.Parse(txtCondicao.Text) > 0)
                            {
                                if (ParcelaEmpresa >= int.Parse(txtCondicao.Text))
                                {
                                    // ValorCaixa is the part of the amount that gets split evenly;
                                    // the surrounding try swallows any exception, leaving
                                    // ValorCaixa as the full amount.
                                    ValorCaixa = Convert.ToDouble(txtValor.Text);
                                    try
                                    {
                                        if (nota.Ge_79_00.frmGe_79_00.calc_nota.Configuracoes.Config_financ == 3)
                                        {
                                            // With Config_financ 3 the txtValorFrete amount is
                                            // taken out of the split here and added back onto the
                                            // first installment further down.
                                            ValorCaixa -= Convert.ToDouble(nota.Ge_79_00.frmGe_79_00.txtValorFrete.Text);
                                        }
                                    }
                                    catch { }
                                    // When opened from Fa_10_12 with its dtFinanceiro still empty,
                                    // especificos runs first, and iParcela is shifted by the rows
                                    // it reports in parcelas_criadas. If that count is above zero,
                                    // no row in the loop has parcela 1, so the first-row surcharge
                                    // below is not applied.
                                    if (Chamando == "Fa_10_12")
                                    {
                                        if (nota.Fa_10_12.fa_10_12.dtFinanceiro.Rows.Count == 0)
                                        {
                                            especificos(Convert.ToInt32(txtCondicao.Text));
                                            iParcela += parcelas_criadas;
                                        }
                                    }
                                    // Even share per installment, rounded to cents. Example:
                                    // 100.00 over 3 gives 33.33, and the correction after the loop
                                    // turns the last row into 33.34.
                                    valor_diferenca = Math.Round(Convert.ToDecimal(ValorCaixa) / Convert.ToInt32(txtCondicao.Text), 2);
                                    for (short i = 0; i < Convert.ToInt32(txtCondicao.Text); i++)
                                    {
                                        // With ckInicio checked, the first installment falls on
                                        // dateInicio and each later one adds txtIntervalo days.
                                        // Without it, even the first adds the interval: today Jan
                                        // 10 with 30 gives Feb 9, Mar 11 and so on.
                                        if (ckInicio.Checked)
                                        {
                                            if (i > 0)
                                            {
                                                Data_lancamento = Data_lancamento.AddDays(double.Parse(txtIntervalo.Text));
                                            }
                                        }
                                        else
                                        {
                                            Data_lancamento = Data_lancamento.AddDays(double.Parse(txtIntervalo.Text));
                                        }

                                        DataRow linha = dts1.caixa_movimento.NewRow();
                                        linha["parcela"] = iParcela;
                                        if (ckInicio.Checked && i == 0)
                                        {
                                            linha["vencimento"] = dateInicio.Value;
                                        }
                                        else
                                        {
                                            linha["vencimento"] = Data_lancamento;
                                        }
                                        linha["codigo_barra"] = label_Controles.Text.Trim();
                                        // For transfers the selected cbConta value is also kept in
                                        // the auxiliar column.
                                        if (forma_pagamento.Contains("TRANSFERENCIA"))
                                        {
                                            linha["auxiliar"] = cbConta.SelectedValue;
                                        }
                                        // Only the row numbered 1 carries the extra amount:
                                        // valorImpostos with Config_financ 2, or the txtValorFrete
                                        // value with 3, and only when called from Fa_10_12 with
                                        // configuracoes_automaticas set.
                                        if (iParcela == 1)
                                        {
                                            if (Chamando == "Fa_10_12")
                                            {
                                                if (nota.Ge_79_00.frmGe_79_00.configuracoes_automaticas && nota.Ge_79_00.frmGe_79_00.calc_nota.Configuracoes.Config_financ == 2)
                                                {
                                                    linha["valor"] = valor_diferenca + Convert.ToDecimal(valorImpostos);
                                                }
                                                else if (nota.Ge_79_00.frmGe_79_00.configuracoes_automaticas && nota.Ge_79_00.frmGe_79_00.calc_nota.Configuracoes.Config_financ == 3)
                                                {
                                                    linha["valor"] = valor_diferenca + Convert.ToDecimal(nota.Ge_79_00.frmGe_79_00.txtValorFrete.Text);
                                                }
                                                else
                                                {
                                                    linha["valor"] = valor_diferenca;
                                                }
                                            }
                                            else
                                                linha["valor"] = valor_diferenca;
                                        }
                                        else
                                        {
                                            linha["valor"] = valor_diferenca;
                                        }
                                        // Card operator data is filled only when cb_cartao has
                                        // items; the operator's tax id is looked up in
                                        // dt_cartoes_emp_clientes by record_id, and stored as an
                                        // empty string when no row matches.
                                        if (cb_cartao.Items.Count > 0)
                                        {
                                            linha["operadora_cartao"] = cb_cartao.SelectedValue;
                                            DataRow[] dr = dt_cartoes_emp_clientes.Select("record_id = " + cb_cartao.SelectedValue);
                                            if (dr.Length > 0)
                                            linha["cnpj_operadora_cartao"] = dr[0]["cgc_cic"];
                                            else
                                                linha["cnpj_operadora_cartao"] = "";
                                            linha["operadora_nome_cartao"] = cb_cartao.Text;
                                        }
                                        linha["tipo"] = tipo_pagto_;
                                        linha["banco"] = iBanco;
                                        linha["agencia"] = iAgencia;
                                        linha["conta"] = iConta;
                                        // Types 2 and 3 repeat the same authorization code on
                                        // every row; other types get consecutive cheque numbers
                                        // starting from txtCheque (or 0 when it is empty).
                                        linha["cheque"] = (tipo_pagto_ == 2 || tipo_pagto_ == 3) ? icodigo_autorizacao.ToString() : iCheque.ToString();
                                        dts1.caixa_movimento.Rows.Add(linha);
                                        iCheque++;
                                        iParcela++;
                                        ContCheq++;
                                    }
                                    // Sums every row now in caixa_movimento, whatever added it,
                                    // with each value rounded to cents.
                                    for (int i = 0; i < dts1.caixa_movimento.Rows.Count; i++)
                                    {
                                        gravado += Math.Round(Convert.ToDecimal(dts1.caixa_movimento.Rows[i]["valor"]), 2);
                                    }
                                    // The gap between txtValor and that sum goes into the last
                                    // row. This covers cent rounding and any surcharge added to
                                    // the first row, so the rounded rows total txtValor.
                                    diferenca = Convert.ToDecimal(txtValor.Text) - gravado;
                                    dts1.caixa_movimento.Rows[dts1.caixa_movimento.Rows.Count - 1]["valor"] = Convert.ToDecimal(dts1.caixa_movimento.Rows[dts1.caixa_movimento.Rows.Count - 1]["valor"]) + diferenca;
                                    iValor = valor_diferenca_;
                                    btn_dados_cheque.Enabled = true;

                                }
                                else
                                {
                                    MessageBox.Show("Número de parcelas não permitido !", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                                }
                            }
                            
                        }
                        // Fixed-day schedule: one installment per month on day txtDiaFixo, for
                        // txtParcelas_dia months, capped to the month's last day when that day
                        // does not exist.
                        if (radioDiaFixo.Checked)
                        {/*****  Dados da Parcela  *****/
                            int INT_Mes = DateTime.Today.Month;
                            int INT_Ano = DateTime.Today.Year;
                            // int.Parse throws here if txtParcelas_dia is empty or non-numeric; a
                            // zero or a count above ParcelaEmpresa only shows the message.
                            if (int.Parse(txtParcelas_dia.Text) > 0 && ParcelaEmpresa >= int.Parse(txtParcelas_dia.Text))
                            {
                                try
                                {
                                    // With ckInicio the base is the month before dateInicio,
                                    // because the loop advances one month before building each
                                    // date; the first installment then falls in dateInicio's own
                                    // month. January steps back to December of the previous year.
                                    if (ckInicio.Checked)
                                    {
                                        INT_Mes = dateInicio.Value.Month;
                                        if (INT_Mes == 1)
                                        {
                                            INT_Mes = 12;
                                            INT_Ano = dateInicio.Value.Year - 1;
                                        }
                                        else
                                        {
                                            INT_Mes = INT_Mes - 1;
                                            INT_Ano = dateInicio.Value.Year;
                                        }
                                    }
                                    else
                                    {
                                        // Without ckInicio the base is the current month, so the
                                        // first installment falls next month.
                                        INT_Mes = DateTime.Now.Month;
                                        INT_Ano = DateTime.Now.Year;
                                    }
                                    if (!ckInicio.Checked)
                                        DiaFixo = new DateTime(INT_Ano, INT_Mes, int.Parse(txtDiaFixo.Text));
                                    else
                                    {
                                        DiaFixo = new DateTime(INT_Ano, INT_Mes, int.Parse(txtDiaFixo.Text));
                                    }
                                }
                                catch
                                {
                                    // Reached when the day does not exist in the base month or the
                                    // text fails to parse. Example: day 31 with base February
                                    // gives the last day of February.
                                    DiaFixo = new DateTime(INT_Ano, INT_Mes, DateTime.DaysInMonth(INT_Ano, INT_Mes));
                                }

                                ValorCaixa = Convert.ToDouble(txtValor.Text);
                                try
                                {
                                    if (nota.Ge_79_00.frmGe_79_00.calc_nota.Configuracoes.Config_financ == 3)
                                    {
                                        ValorCaixa -= Convert.ToDouble(nota.Ge_79_00.frmGe_79_00.txtValorFrete.Text);
                                    }
                                }
                                catch { }
                                if (Chamando == "Fa_10_12")
                                {
                                    if (nota.Fa_10_12.fa_10_12.dtFinanceiro.Rows.Count == 0)
                                    {
                                        // especificos is passed txtCondicao here as well, not
                                        // txtParcelas_dia.
                                        especificos(Convert.ToInt32(txtCondicao.Text));
                                        iParcela += parcelas_criadas;
                                    }
                                }
                                // Even share per month, rounded to cents; the last row absorbs the
                                // remainder after the loop, as in the interval schedule.
                                valor_diferenca = Math.Round(Convert.ToDecimal(ValorCaixa) / Convert.ToInt32(txtParcelas_dia.Text), 2);
                                // Only the month and year of the base date carry into the loop;
                                // the day is re-applied for each month.
                                INT_Mes = DiaFixo.Month;
                                INT_Ano = DiaFixo.Year;

                                for (int i = 0; i < int.Parse(txtParcelas_dia.Text); i++)
                                {
                                    // Steps to the next month, rolling December over to January of
                                    // the following year.
                                    INT_Mes++;
                                    if (INT_Mes == 13)
                                    {
                                        INT_Mes = 1;
                                        INT_Ano++;
                                    }
                                    // Each month retries the requested day. Example: day 31
                                    // starting from a February base gives Mar 31, then Apr 30
                                    // through this catch, then May 31.
                                    try
                                    {
                                        DiaFixo = new DateTime(INT_Ano, INT_Mes, int.Parse(txtDiaFixo.Text));
                                    }
                                    catch
                                    {
                                        DiaFixo = new DateTime(INT_Ano, INT_Mes, DateTime.DaysInMonth(INT_Ano, INT_Mes));
                                    }

                                    DataRow linha = dts1.caixa_movimento.NewRow();
                                    linha["parcela"] = iParcela;
                                    linha["vencimento"] = DiaFixo;
                                    // Same first-row surcharge as the interval schedule, but here
                                    // it also requires Fa_10_12's dtFinanceiro to be empty.
                                    if (iParcela == 1)
                                    {
                                        if (Chamando == "Fa_10_12")
                                        {
                                            if (nota.Ge_79_00.frmGe_79_00.configuracoes_automaticas && nota.Ge_79_00.frmGe_79_00.calc_nota.Configuracoes.Config_financ == 2 && nota.Fa_10_12.fa_10_12.dtFinanceiro.Rows.Count == 0)
                                            {
                                                linha["valor"] = valor_diferenca + Convert.ToDecimal(valorImpostos);
                                            }
                                            else if (nota.Ge_79_00.frmGe_79_00.configuracoes_automaticas && nota.Ge_79_00.frmGe_79_00.calc_nota.Configuracoes.Config_financ == 3 && nota.Fa_10_12.fa_10_12.dtFinanceiro.Rows.Count == 0)
                                            {
                                                linha["valor"] = valor_diferenca + Convert.ToDecimal(nota.Ge_79_00.frmGe_79_00.txtValorFrete.Text);
                                            }
                                            else
                                            {
                                                linha["valor"] = valor_diferenca;
                                            }

                                        }
                                        else
                                            linha["valor"] = valor_diferenca;
                                    }
                                    else
                                    {
                                        linha["valor"] = valor_diferenca;
                                    }
                                    linha["tipo"] = tipo_pagto_;
                                    linha["codigo_barra"] = label_Controles.Text.Trim();
                                    linha["banco"] = iBanco;
                                    linha["agencia"] = iAgencia;
                                    linha["conta"] = iConta;
                                    linha["cheque"] = (tipo_pagto_ == 2 || tipo_pagto_ == 3) ? icodigo_autorizacao.ToString() : iCheque.ToString();
                                    dts1.caixa_movimento.Rows.Add(linha);
                                    iParcela++;
                                    iCheque++;
                                }
                                // Same cent correction as the interval schedule: the last row
                                // takes txtValor minus the rounded sum.
                                for (int i = 0; i < dts1.caixa_movimento.Rows.Count; i++)
                                {
                                    gravado += Math.Round(Convert.ToDecimal(dts1.caixa_movimento.Rows[i]["valor"]), 2);
                                }
                                diferenca = decimal.Parse(txtValor.Text) - gravado;
                                dts1.caixa_movimento.Rows[dts1.caixa_movimento.Rows.Count - 1]["valor"] = Convert.ToDecimal(dts1.caixa_movimento.Rows[dts1.caixa_movimento.Rows.Count - 1]["valor"]) + diferenca;
                                iValor = decimal.Parse(txtValor.Text);
                                btn_dados_cheque.Enabled = true;
                            }
                            else
                            {
                                MessageBox.Show("Número de parcelas não permitido !", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                            }
                        }
                        // Plan schedule: the installment count is the number of planos_condicoes
                        // rows whose plano equals comboPlano's value, and each row's dias column
                        // sets that installment's due date.
                        if (radioPlano.Checked)
                        {/*****  Dados da Parcela  *****/
                            int Cont = 0;
                            // Numbering restarts at 1 here, before any shift from especificos.
                            iParcela = 1;
                            int INT_Mes = 0;
                            for (int i = 0; i < dts4.planos_condicoes.Rows.Count; i++)
                            {
                                // Both sides are unboxed as short, so the column and the selected
                                // value must hold Int16 values or the cast throws.
                                if ((short)dts4.planos_condicoes.Rows[i]["plano"] == (short)comboPlano.SelectedValue)
                                {
                                    Cont++;
                                }
                            }
                            // No matching rows, or more rows than ParcelaEmpresa allows, only
                            // shows the message.
                            if (Cont > 0 && ParcelaEmpresa >= Cont)
                            {
                                ValorCaixa = Convert.ToDouble(txtValor.Text);
                                try
                                {
                                    if (nota.Ge_79_00.frmGe_79_00.calc_nota.Configuracoes.Config_financ == 3)
                                    {
                                        ValorCaixa -= Convert.ToDouble(nota.Ge_79_00.frmGe_79_00.txtValorFrete.Text);
                                    }
                                }
                                catch { }
                                if (Chamando == "Fa_10_12")
                                {
                                    if (nota.Fa_10_12.fa_10_12.dtFinanceiro.Rows.Count == 0)
                                    {
                                        especificos(Convert.ToInt32(txtCondicao.Text));
                                        iParcela += parcelas_criadas;
                                    }
                                }
                                // Even share per plan row, rounded to cents.
                                valor_diferenca = Math.Round(Convert.ToDecimal(ValorCaixa) / Cont, 2);
                                for (int i = 0; i < dts4.planos_condicoes.Rows.Count; i++)
                                {
                                    if ((short)dts4.planos_condicoes.Rows[i]["plano"] == (short)comboPlano.SelectedValue)
                                    {
                                        // Each offset counts from the schedule start, not from the
                                        // previous due date. Example: dias 30, 60, 90 from Jan 1
                                        // gives Jan 31, Mar 2 and Apr 1 in a non-leap year.
                                        MesAno = Data_lancamento.AddDays((short)dts4.planos_condicoes.Rows[i]["dias"]);
                                        vlr -= valor_diferenca;

                                        DataRow linha = dts1.caixa_movimento.NewRow();
                                        linha["parcela"] = iParcela;
                                        linha["vencimento"] = MesAno;
                                        if (iParcela == 1)
                                        {
                                            if (Chamando == "Fa_10_12")
                                            {
                                                if (nota.Ge_79_00.frmGe_79_00.configuracoes_automaticas && nota.Ge_79_00.frmGe_79_00.calc_nota.Configuracoes.Config_financ == 2 && nota.Fa_10_12.fa_10_12.dtFinanceiro.Rows.Count == 0)
                                                {
                                                    linha["valor"] = valor_diferenca + Convert.ToDecimal(valorImpostos);
                                                }
                                                else if (nota.Ge_79_00.frmGe_79_00.configuracoes_automaticas && nota.Ge_79_00.frmGe_79_00.calc_nota.Configuracoes.Config_financ == 3 && nota.Fa_10_12.fa_10_12.dtFinanceiro.Rows.Count == 0)
                                                {
                                                    linha["valor"] = valor_diferenca + Convert.ToDecimal(nota.Ge_79_00.frmGe_79_00.txtValorFrete.Text);
                                                }
                                                else
                                                {
                                                    linha["valor"] = valor_diferenca;
                                                }

                                            }
                                            else
                                                linha["valor"] = valor_diferenca;
                                        }
                                        else
                                        {
                                            linha["valor"] = valor_diferenca;
                                        }
                                        linha["tipo"] = tipo_pagto_;
                                        linha["codigo_barra"] = label_Controles.Text.Trim();
                                        linha["banco"] = iBanco;
                                        linha["agencia"] = iAgencia;
                                        linha["conta"] = iConta;
                                        // With type 4 the cheque number rises per row. With other
                                        // types (except 2 and 3, which use the code) the first row
                                        // keeps the typed number and every later row gets "0".
                                        linha["cheque"] = (tipo_pagto_ == 2 || tipo_pagto_ == 3) ? icodigo_autorizacao.ToString() : iCheque.ToString();
                                        dts1.caixa_movimento.Rows.Add(linha);
                                        Data_lancamento.AddMonths(INT_Mes);
                                        iParcela++;
                                        INT_Mes++;
                                        if (tipo_pagto_ == 4)
                                            iCheque++;
                                        else
                                            iCheque = 0;
                                    }
                                }
                                // Same last-row correction so the plan's rounded rows total
                                // txtValor.
                                for (int i = 0; i < dts1.caixa_movimento.Rows.Count; i++)
                                {
                                    gravado += Math.Round(Convert.ToDecimal(dts1.caixa_movimento.Rows[i]["valor"]), 2);
                                }
                                diferenca = Convert.ToDecimal(txtValor.Text) - gravado;
                                dts1.caixa_movimento.Rows[dts1.caixa_movimento.Rows.Count - 1]["valor"] = Convert.ToDecimal(dts1.caixa_movimento.Rows[dts1.caixa_movimento.Rows.Count - 1]["valor"]) + diferenca;
                                iValor = Convert.ToDecimal(txtValor.Text);
                                btn_dados_cheque.Enabled = true;
                            }
                            else
                            {
                                MessageBox.Show("Número de parcelas não permitido !", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                            }
                        }
                    }
                    else
                    {
                        // Above the order total: the field reverts to valor_diferenca_ and a
                        // tooltip at pic_info explains why, with no rows generated.
                        txtValor.Text = valor_diferenca_.ToString("n2");
                        toolTip1.ToolTipTitle = "VALOR MAIOR QUE VALOR DO PEDIDO!";
                        toolTip1.Active = true;
                        toolTip1.Show("Valor do lançamento não pode ser maior que valor total do pedido!", pic_info, 0);
                        toolTip1.Show("Valor do lançamento não pode ser maior que valor total do pedido!", pic_info, 60000);
                    }
                }
                else
                {
                    // Zero or negative: the same revert and tooltip with a different text.
                    txtValor.Text = valor_diferenca_.ToString("n2");
                    toolTip1.ToolTipTitle = "VALOR MENOR IGUAL A ZERO!";
                    toolTip1.Active = true;
                    toolTip1.Show("Valor do lançamento não pode ser menor ou igual a zero!", pic_info, 0);
                    toolTip1.Show("Valor do lançamento não pode ser menor ou igual a zero!", pic_info, 60000);
                }
            }

        }
        /// <summary>
        /// Copies the trimmed PIX payload text so it can be pasted into another application.
        /// </summary>
        private void btnCopyQrcode_Click(object sender, EventArgs e)
        {
            Clipboard.Clear();
            Clipboard.SetText(txtQrCodePix.Text.Trim());
        }
        /// <summary>
        /// Rebuilds the payload on each keystroke in the key field, using the current amount.
        /// </summary>
        private void txtChavePix_TextChanged(object sender, EventArgs e)
        {
            GerarPix(txtChavePix.Text.Trim(), nome_pix, cidade_pix, Convert.ToDouble(txtValor.Text));
        }
        /// <summary>
        /// An emptied amount is rewritten as "0,00". That assignment raises this handler again, and
        /// under a culture using a comma decimal separator the text then parses as zero.
        /// </summary>
        private void txtValor_TextChanged(object sender, EventArgs e)
        {
            if (string.IsNullOrEmpty(txtValor.Text.Trim()))
            {
                txtValor.Text = "0,00";
            }
            // The payload follows the amount only when forma_pagamento is "30".
            if (forma_pagamento == "30")
            {
                GerarPix(txtChavePix.Text.Trim(), nome_pix, cidade_pix, Convert.ToDouble(txtValor.Text));
            }
        }
        /// <summary>
        /// Toggles the card authorization-code panel; botaoGrad21 below only hides it.
        /// </summary>
        private void btnCodAutCard_Click(object sender, EventArgs e)
        {
            pnCodAutCart.Visible = !pnCodAutCart.Visible;
        }
        private void botaoGrad21_Click(object sender, EventArgs e)
        {
            pnCodAutCart.Visible = false;
        }
        /// <summary>
        /// Starts waiting for a PIX payment. Txtid is "PRO" plus the order number from Fa_10_10,
        /// and txtIDPix keeps it because one of the bank lookups in the timer queries by that id.
        /// </summary>
        private void botaoGrad22_Click(object sender, EventArgs e)
        {
            lblErro.Text = "";
            Mestre.classes.Banco.DadosPIX PIX = new Mestre.classes.Banco.DadosPIX();
            PIX.Cpf_cnpj = Fa_10_10.fa_10_10.txtCgcCic.Text;
            PIX.Nome = Fa_10_10.fa_10_10.txtClienteNome.Text;
            PIX.Valor = Convert.ToDecimal(txtValor.Text);
            PIX.Chave_pix = txtChavePix.Text.Trim();
            PIX.Complemento = "REFERENTE AO PEDIDO " + Fa_10_10.fa_10_10.txt_pedido.Text;
            PIX.Solicitacao = "SOLICITACAO";
            PIX.Txtid = "PRO" + Fa_10_10.fa_10_10.txt_pedido.Text;
            txtIDPix = PIX.Txtid;
            // Resets the countdown and the polling counter to their starting values so that the
            // timer starts a fresh wait.
            pix_pago_sucesso = false;
            pbTempoPagto.Value = tempo_pagamento_original;
            pbTempoPagto.Maximum = tempo_pagamento_original;
            tempo_pagamento = tempo_pagamento_original;
            tempo_consulta_pix = 0;
            btnRegistrarBanco.Enabled = false;
            timerPagtoPix.Enabled = true;
            timerPagtoPix.Start();
            lblAguardandoPagto.Text = "Aguardando Pagamento...";
            pnAguardandoPagto.Visible = true;

            // Stores the chosen PIX settings as one pipe-separated string in empresa_parametro
            // item 109 for this company, in the order listed in the comments below.
            Mestre.classes.comandos_sql sql = new Mestre.classes.comandos_sql();
            //1- Ambiente PIX
            //2- Conta Corrente
            //3-Chave
            //4-Tipo de Chave
            //5-Cod. Banco Padrao
            List < string > dadosPix = new List<string>();
            dadosPix.Add(AmbientePIX.ToString());
            dadosPix.Add(cbConta.SelectedValue.ToString());
            dadosPix.Add(txtChavePix.Text);
            dadosPix.Add(cbTipoChave.Text);
            dadosPix.Add(conta_banco_padrao);
            // Single quotes are doubled so that a quote inside any value stays within the SQL
            // string literal.
            sql.RetornaUpdate("UPDATE empresa_parametro SET campo_string = '" + string.Join("|", dadosPix).Replace("'", "''") + "' WHERE item = 109 and empresa_id = " + Empresa);
        }
        private void picFecharPIX_Click(object sender, EventArgs e)
        {
            pnChavesPIX.Visible = false;
        }
        /// <summary>
        /// Centers the key panel horizontally, places it just below txtChavePix, toggles it, and
        /// reloads the keys of the account selected in cbConta.
        /// </summary>
        private void btnChavesPIX_Click(object sender, EventArgs e)
        {
            pnChavesPIX.Left = Width / 2 - pnChavesPIX.Width / 2;
            pnChavesPIX.Top = pnPix.Top + txtChavePix.Top + txtChavePix.Height;
            pnChavesPIX.Visible = !pnChavesPIX.Visible;
            Mestre.classes.comandos_sql sql = new Mestre.classes.comandos_sql();
            try
            {
                dtChavesPix.Rows.Clear();
                // tipo_chave_pix codes 1 to 5 become the labels that grid32_CellClick maps back
                // onto cbTipoChave. Keys are limited to non-empty values for this company and
                // account. Any error leaves the table empty.
                dtChavesPix.Merge(sql.RetornaDataSet("SELECT eb.banco as codigo, b.nome as banco, eb.agencia, eb.conta, eb.chave_pix, CASE WHEN eb.tipo_chave_pix = 1 THEN 'CPF' " +
                    "WHEN eb.tipo_chave_pix = 2 THEN 'CNPJ'  WHEN eb.tipo_chave_pix = 3 THEN 'CELULAR' WHEN eb.tipo_chave_pix = 4 THEN 'EMAIL'  WHEN eb.tipo_chave_pix = 5 THEN 'ALEATÓRIA' END AS tipo_chave " +
                    " FROM empresa_bancos eb, banco b   WHERE b.banco = eb.banco  AND chave_pix <> '' AND eb.empresa_id = "+Empresa + " AND eb.auxiliar  = "+cbConta.SelectedValue.ToString()).Tables[0]);
            }
            catch (Exception) { }
            
            if (dtChavesPix.Rows.Count > 0)
            {
                // Only the first key's bank code is checked. If that bank is in
                // bancos_disponiveis_consulta_pix, its key is filled in and registration is
                // offered; otherwise, or with no keys, the button is hidden.
                if (bancos_disponiveis_consulta_pix.Contains(dtChavesPix.Rows[0]["codigo"].ToString()))
                {
                    txtChavePix.Text = dtChavesPix.Rows[0]["chave_pix"].ToString();
                    btnRegistrarBanco.Visible = true;
                }
                else
                {
                    btnRegistrarBanco.Visible = false;
                }
            }
            else
            {
                btnRegistrarBanco.Visible = false;
            }
        }
        /// <summary>
        /// Takes the clicked row's key and turns the stored type label into the matching
        /// cbTipoChave text; an unknown label leaves the combo unchanged.
        /// </summary>
        private void grid32_CellClick(object sender, DataGridViewCellEventArgs e)
        {
            txtChavePix.Text = grid32.CurrentRow.Cells["chavepixDataGridViewTextBoxColumn"].Value.ToString();
            pnChavesPIX.Visible = false;
            switch (grid32.CurrentRow.Cells["tipo_chave"].Value.ToString())
            {
                case "CPF":
                    cbTipoChave.Text = "CPF";
                    break;
                case "CNPJ":
                    cbTipoChave.Text = "CNPJ";
                    break;
                case "ALEATÓRIA":
                    cbTipoChave.Text = "Chave Aleatória";
                    break;
                case "CELULAR":
                    cbTipoChave.Text = "Telefone";
                    break;
                case "EMAIL":
                    cbTipoChave.Text = "Email";
                    break;
            }
        }
        /// <summary>
        /// For payment type 30, changing the account discards keys loaded for the previous one.
        /// With no chave_padrao_pix, calling btnChavesPIX_Click reloads them, and since its toggle
        /// follows the hide above, the panel opens.
        /// </summary>
        private void cbConta_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (tipo_pagto_ == 30)
            {
                dtChavesPix.Rows.Clear();
                pnChavesPIX.Visible = false;
                if (string.IsNullOrEmpty(chave_padrao_pix))
                    btnChavesPIX_Click(new object(), new EventArgs());

            }
        }
        /// <summary>
        /// Each tick takes one step off the countdown and adds one to the polling counter. On every
        /// tenth tick the bank is asked whether the payment arrived; a failed check resets the
        /// counter, so checks repeat every ten ticks until the time runs out.
        /// </summary>
        private void timerPagtoPix_Tick(object sender, EventArgs e)
        {
            tempo_pagamento -= 1;
            tempo_consulta_pix += 1;
            if (tempo_pagamento > 0)
            {
                lblAguardandoPagto.Text = "Aguardando Pagamento(" + tempo_pagamento + ")";
                pbTempoPagto.Value = tempo_pagamento;
                if (tempo_consulta_pix == 10)
                {
                    // The bank code is taken from the loaded key row that matches the typed key;
                    // if no row matches, the wait stops with "Chave inválida!".
                    DataRow[] dr = dtChavesPix.Select("chave_pix = '" + txtChavePix.Text.Trim() + "'");
                    if (dr.Length > 0)
                    {
                        switch (dr[0]["codigo"].ToString())
                        {
                            case "001":
                                // Code "001" queries by "PRO" plus the current order number and
                                // reports any error in lblErro.
                                Mestre.classes.Banco.PIX_Banco_Brasil P = new Mestre.classes.Banco.PIX_Banco_Brasil(AmbientePIX);
                                pix_pago_sucesso = P.ConsultarPixBBPorID("PRO" + Fa_10_10.fa_10_10.txt_pedido.Text);
                                
                                lblErro.Text = P.erro_pix;
                                // A null oCertificado ends the wait at once and hides the panel.
                                if (P.oCertificado == null)
                                {
                                    pbTempoPagto.Value = 0;
                                    timerPagtoPix.Stop();
                                    pnAguardandoPagto.Visible = false;
                                }    
                                break;
                            case "033":
                                // Code "033" queries by the txtIDPix saved when the wait started.
                                // Any other code makes no request and leaves pix_pago_sucesso
                                // unchanged.
                                Mestre.classes.Banco.PIX P1 = new Mestre.classes.Banco.PIX(AmbientePIX);
                                pix_pago_sucesso = P1.ConsultarPixSantander(txtIDPix);
                                lblErro.Text = P1.erro_pix;
                                break;

                        }
                        if (pix_pago_sucesso)
                        {
                            timerPagtoPix.Stop();
                            MessageBox.Show("Pix Recebido com sucesso!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                            // A confirmed payment stops polling and saves through the same handler
                            // as the save button.
                            btn_salvar_Click(new object(), new EventArgs());
                        }
                        else
                        {
                            tempo_consulta_pix = 0;
                        }
                    }
                    else
                    {
                        lblAguardandoPagto.Text = "Chave inválida!";
                        btnRegistrarBanco.Enabled = true;
                        pbTempoPagto.Value = 0;
                        timerPagtoPix.Stop();
                    }
                }
            }
            else if (tempo_pagamento == 0)
            {
                lblAguardandoPagto.Text = "Tempo Esgotado - Envie o PIX novamente";
                btnRegistrarBanco.Enabled = true;
                pbTempoPagto.Value = 0;
                timerPagtoPix.Stop();
                
            }
            else if (tempo_pagamento == -2)
            {
                pnAguardandoPagto.Visible = false;
                btnRegistrarBanco.Enabled = true;
                pbTempoPagto.Value = 0;
                timerPagtoPix.Stop();
            }
        }
        private void Fa_10_11_Load(object sender, EventArgs e)
        {

        }
        /// <summary>
        /// Stops the wait indirectly by zeroing the countdown; the timer's -2 branch then closes
        /// the panel two ticks later.
        /// </summary>
        private void btnParar_Click(object sender, EventArgs e)
        {
            tempo_pagamento = 0;
            tempo_consulta_pix = 0;
            lblErro.Text = "";
        }
        /// <summary>
        /// A different key type means a different payload, so it is rebuilt with the current key
        /// and amount.
        /// </summary>
        private void cbTipoChave_SelectedIndexChanged(object sender, EventArgs e)
        {
            GerarPix(txtChavePix.Text.Trim(), nome_pix, cidade_pix, Convert.ToDouble(txtValor.Text));
        }
        /// <summary>
        /// Rewrites bank, agency, account and cheque on every generated row from the current
        /// fields. Cheque numbers run consecutively from txtCheque, so 1001 over three rows gives
        /// 1001, 1002, 1003; for types 2 and 3 this also replaces the authorization code.
        /// </summary>
        private void btn_dados_cheque_Click(object sender, EventArgs e)
        {
            int iCheque = txtCheque.Text.Trim('_').Length == 0 ? 0 : Convert.ToInt32(txtCheque.Text);
            string iBanco = txtBanco.Text.Trim('_').Length == 0 ? "0" : txtBanco.Text;
            string iAgencia = txtAgencia.Text.Trim('_').Length == 0 ? "0" : txtAgencia.Text;
            string iConta = txtConta.Text.Trim('_').Length == 0 ? "0" : txtConta.Text;
            for (int i = 0; i < dts1.caixa_movimento.Rows.Count; i++)
            {
                dts1.caixa_movimento.Rows[i]["banco"] = iBanco;
                dts1.caixa_movimento.Rows[i]["agencia"] = iAgencia;
                dts1.caixa_movimento.Rows[i]["conta"] = iConta;
                dts1.caixa_movimento.Rows[i]["cheque"] = iCheque;
                iCheque++;
            }
        }
    }
}
