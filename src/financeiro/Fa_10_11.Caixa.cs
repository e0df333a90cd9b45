// Fa_10_11's members that btn_salvar_Click and btn_gerar_Click call and no file holds: GeraCaixa, which
// turns the generated instalments into the movement rows handed back to the caller, and especificos, the
// invoice's own tax share (its sibling is Fi_26_00.especificos).
using System;
using System.Data;

namespace financeiro
{
    public partial class Fa_10_11
    {
        /// <summary>
        /// Copies the instalments of the grid into dtCaixaMovimento as new movement rows of this payment type
        /// (company, account, card operator, date and time filled in), and totals them in dsTipo, one row for
        /// the type, which the callers read back.
        /// </summary>
        private void GeraCaixa()
        {
            dtCaixaMovimento.Clear();
            ds.Tables["dsTipo"].Rows.Clear();
            int parcelas = 0;
            foreach (DataRow r in dts1.caixa_movimento.Rows)
                if (r.RowState != DataRowState.Deleted) parcelas++;

            double total = 0;
            foreach (DataRow r in dts1.caixa_movimento.Rows)
            {
                if (r.RowState == DataRowState.Deleted) continue;
                DataRow linha = dtCaixaMovimento.NewRow();
                foreach (DataColumn c in dts1.caixa_movimento.Columns)
                    if (c.ColumnName != "record_id" && dtCaixaMovimento.Columns.Contains(c.ColumnName))
                        linha[c.ColumnName] = r[c];
                linha["empresa_id"] = Empresa_id;
                linha["caixa_id"] = -1;
                linha["tipo"] = tipo_pagto_;
                linha["historico"] = 1;
                linha["data"] = DateTime.Now;
                linha["hora"] = DateTime.Now.ToString("HH:mm");
                linha["uso"] = 1;
                linha["status"] = false;
                linha["parcelas"] = parcelas;
                if (linha["vencimento"] == DBNull.Value) linha["vencimento"] = DateTime.Today;
                if (cbConta.SelectedValue != null && linha["auxiliar"] == DBNull.Value)
                    linha["auxiliar"] = Convert.ToInt32(cbConta.SelectedValue);
                linha["nome_conta"] = cb_cartao.SelectedIndex > -1 ? cb_cartao.Text : cbConta.Text;
                if (cb_cartao.SelectedIndex > -1)
                {
                    linha["operadora_cartao"] = cb_cartao.SelectedValue;
                    linha["operadora_nome_cartao"] = cb_cartao.Text;
                }
                if (complemento_info != "") linha["complemento"] = complemento_info;
                dtCaixaMovimento.Rows.Add(linha);
                total += Math.Round(Convert.ToDouble(r["valor"]), 2);
            }

            DataRow tipo = ds.Tables["dsTipo"].NewRow();
            tipo["tipo"] = tipo_pagto_;
            tipo["descricao"] = forma_pagamento;
            tipo["valor"] = Math.Round(total, 2);
            tipo["auxiliar"] = cbConta.SelectedValue ?? 0;
            tipo["nome_conta"] = cbConta.Text;
            tipo["parcelas"] = parcelas;
            ds.Tables["dsTipo"].Rows.Add(tipo);
        }

        /// <summary>
        /// The invoice's taxes (IPI + ICMS-ST) by its financial setting: setting 1 makes them an instalment
        /// of their own, due the next day; setting 2 takes them out of the value split when there are several
        /// instalments and keeps them in valorImpostos for the first one.
        /// </summary>
        void especificos(int parcelas)
        {
            nota.Ge_79_00 nota_ = nota.Ge_79_00.frmGe_79_00;
            if (!nota_.configuracoes_automaticas) return;
            decimal icms_s = Convert.ToDecimal(nota_.calc_nota.total_ipi_cabeca) + Convert.ToDecimal(nota_.calc_nota.V_Icms_s_cabeca);

            if (nota_.calc_nota.Configuracoes.Config_financ == 1)
            {
                if (icms_s > 0)
                {
                    DataRow dr = dts1.caixa_movimento.NewRow();
                    dr["parcela"] = 1;
                    dr["vencimento"] = DateTime.Now.Date.AddDays(1);
                    dr["valor"] = icms_s;
                    dr["tipo"] = tipo_pagto_;
                    dr["parcelas"] = parcelas + 1;
                    dr["codigo_barra"] = label_Controles.Text.Trim();
                    dts1.caixa_movimento.Rows.Add(dr);
                    parcelas_criadas++;
                    ValorCaixa -= Convert.ToDouble(icms_s);
                }
            }
            else if (nota_.calc_nota.Configuracoes.Config_financ == 2)
            {
                valorImpostos = 0;
                bool varias = (radioParcelas.Checked && Convert.ToInt32(txtCondicao.Text) > 1)
                    || (radioDiaFixo.Checked && Convert.ToInt32(txtParcelas_dia.Text) > 1)
                    || (radioPlano.Checked && comboPlano.Text.Split('/').Length > 1);
                if (varias)
                {
                    double i = nota_.dts3.nota.Rows.Count > 0 ? Convert.ToDouble(nota_.dts3.nota.Rows[0]["icms_s"])
                        : Convert.ToDouble(icms_s);
                    ValorCaixa -= i;
                    valorImpostos = i;
                }
            }
        }
    }
}
