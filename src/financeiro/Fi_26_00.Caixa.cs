// Fi_26_00's members that its files call and no file holds: DesabilitaForm (lock or free the entry once
// the value is complete) and GeraCaixa, which hands the programmed instalments back in dtCaixaMovimento,
// the table the calling screen passed in and reads after this closes.
using System;
using System.Data;

namespace financeiro
{
    public partial class Fi_26_00
    {
        /// <summary>Enables or disables everything that changes the programming (value, splits, buttons).</summary>
        private void DesabilitaForm(bool habilitado)
        {
            pnValores.Enabled = habilitado;
            pnParcelas.Enabled = habilitado;
            pnCheque.Enabled = habilitado;
            grid31.ReadOnly = !habilitado;
            btnGerar.Enabled = habilitado;
            btnLimpar.Enabled = habilitado;
            btnSalvar.Enabled = habilitado;
        }

        /// <summary>
        /// Replaces the rows of this payment form in dtCaixaMovimento by the instalments of the grid, completed
        /// with the order, the client or supplier, the register, the account and the date.
        /// </summary>
        private void GeraCaixa()
        {
            foreach (DataRow r in dtCaixaMovimento.Select("tipo = " + FormaPagto)) r.Delete();

            int parcelas = 0;
            foreach (DataRow r in dts1.caixa_movimento.Rows)
                if (r.RowState != DataRowState.Deleted) parcelas++;
            object conta = panelCartao.Visible && comboCartoes.SelectedValue != null ? comboCartoes.SelectedValue : cbConta.SelectedValue;

            foreach (DataRow r in dts1.caixa_movimento.Rows)
            {
                if (r.RowState == DataRowState.Deleted) continue;
                DataRow linha = dtCaixaMovimento.NewRow();
                foreach (DataColumn c in dts1.caixa_movimento.Columns)
                    if (c.ColumnName != "record_id" && dtCaixaMovimento.Columns.Contains(c.ColumnName))
                        linha[c.ColumnName] = r[c];
                linha["empresa_id"] = Empresa;
                linha["caixa_id"] = IDCaixa;
                linha["pedido"] = Pedido;
                linha["diversos_id"] = Diversos_id;
                linha["tipo"] = FormaPagto;
                linha["historico"] = 1;
                linha["data"] = DateTime.Now;
                linha["hora"] = DateTime.Now.ToString("HH:mm");
                linha["uso"] = 1;
                linha["status"] = false;
                linha["parcelas"] = parcelas;
                if (linha["vencimento"] == DBNull.Value) linha["vencimento"] = DateTime.Today;
                if (conta != null) linha["auxiliar"] = Convert.ToInt32(conta);
                linha["nome_conta"] = Nome_Cliente;
                if (complemento_info != "") linha["complemento"] = complemento_info;
                dtCaixaMovimento.Rows.Add(linha);
            }
        }
    }
}
