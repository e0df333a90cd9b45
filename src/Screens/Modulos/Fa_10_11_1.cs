// financeiro.Fa_10_11_1: the cash payment of the cash desk (Fa_10_10, type 1 "DINHEIRO"). It is given what
// is left to pay, the order's total, the type's name and number, and the cash already entered; the cashier
// types the amount received and sees the change (lblTroco). Saving hands one movement (what is left to pay, or the
// amount received when less) back to the open Fa_10_10, on the cash account of parameter 26.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using Mestre.classes;

namespace financeiro
{
    public class Fa_10_11_1 : Meus_Controles.Form_pai2
    {
        public Label label1, label2, label3;
        public Label lblRestante;
        public TextBox txtValorRecebido;
        public Label lblTroco;
        public Meus_Controles.BotaoGrad2 btn_salvar;

        private readonly decimal valor_diferenca_;
        private readonly decimal total_pedido_;
        private readonly int tipo_pagto_;

        public Fa_10_11_1(decimal valor_diferenca, decimal total_pedido, string forma_pagto, int tipo_pagto, DataTable pagto)
        {
            // A type already entered is entered again from scratch: what it held counts as still to pay.
            decimal anterior = 0;
            foreach (DataRow r in pagto.Rows)
                if (r.RowState != DataRowState.Deleted) anterior += Convert.ToDecimal(r["valor"]);
            valor_diferenca_ = valor_diferenca + anterior;
            total_pedido_ = total_pedido;
            tipo_pagto_ = tipo_pagto;

            label1 = new Label { Text = "Valor a receber", AutoSize = true, Location = new Point(12, 48), BackColor = Color.Transparent };
            lblRestante = new Label { Name = "lblRestante", Text = valor_diferenca_.ToString("n2"), Location = new Point(150, 46), Size = new Size(120, 22), TextAlign = ContentAlignment.MiddleRight, BorderStyle = BorderStyle.FixedSingle };
            label2 = new Label { Text = "Valor recebido", AutoSize = true, Location = new Point(12, 80), BackColor = Color.Transparent };
            txtValorRecebido = new TextBox { Name = "txtValorRecebido", Text = valor_diferenca_.ToString("n2"), Location = new Point(150, 78), Size = new Size(120, 22), TextAlign = HorizontalAlignment.Right };
            txtValorRecebido.TextChanged += txtValorRecebido_TextChanged;
            label3 = new Label { Text = "Troco", AutoSize = true, Location = new Point(12, 112), BackColor = Color.Transparent };
            lblTroco = new Label { Name = "lblTroco", Text = 0m.ToString("n2"), Location = new Point(150, 110), Size = new Size(120, 22), TextAlign = ContentAlignment.MiddleRight, BorderStyle = BorderStyle.FixedSingle, ForeColor = Color.Red };
            btn_salvar = new Meus_Controles.BotaoGrad2 { Name = "btn_salvar", Text = "Salvar", Location = new Point(150, 144), Size = new Size(120, 28) };
            btn_salvar.Click += btn_salvar_Click;
            Name = "Fa_10_11_1";
            Text = forma_pagto;
            label_Controles.Text = forma_pagto;
            StartPosition = FormStartPosition.CenterScreen;
            ClientSize = new Size(290, 186);
            AcceptButton = btn_salvar;
            Controls.AddRange(new Control[] { label1, lblRestante, label2, txtValorRecebido, label3, lblTroco, btn_salvar });
        }

        /// <summary>The change: what is received beyond what is left to pay (never below zero).</summary>
        public static decimal Troco(decimal recebido, decimal restante)
        {
            return recebido > restante ? recebido - restante : 0;
        }

        private void txtValorRecebido_TextChanged(object sender, EventArgs e)
        {
            decimal recebido;
            lblTroco.Text = (decimal.TryParse(txtValorRecebido.Text, out recebido) ? Troco(recebido, valor_diferenca_) : 0).ToString("n2");
        }

        private void btn_salvar_Click(object sender, EventArgs e)
        {
            decimal recebido;
            if (!decimal.TryParse(txtValorRecebido.Text, out recebido) || recebido <= 0)
            {
                MessageBox.Show("Informe o valor recebido!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                return;
            }
            decimal valor = Math.Min(recebido, valor_diferenca_);
            Fa_10_10 caixa = Fa_10_10.fa_10_10;
            var p = new Dictionary<string, object> { { "empresa", Mestre.Properties.Settings.Default.SettingEmpresa } };
            DataTable conta = new comandos_sql().RetornaDataSet("SELECT c.auxiliar, c.descricao FROM empresa_parametro ep, contas c " +
                "WHERE ep.empresa_id = @empresa AND ep.item = 26 AND c.empresa_id = ep.empresa_id AND c.auxiliar = ep.campo_valor", p).Tables[0];

            foreach (DataRow r in caixa.dt_caixa_movimento.Select("tipo = " + tipo_pagto_)) r.Delete();
            caixa.dt_caixa_movimento.AcceptChanges();
            DataRow m = caixa.dt_caixa_movimento.NewRow();
            m["empresa_id"] = Mestre.Properties.Settings.Default.SettingEmpresa;
            m["tipo"] = tipo_pagto_;
            m["data"] = DateTime.Now;
            m["vencimento"] = DateTime.Today;
            m["valor"] = (double)valor;
            m["parcela"] = 1;
            m["parcelas"] = 1;
            if (conta.Rows.Count > 0) m["auxiliar"] = conta.Rows[0]["auxiliar"];
            caixa.dt_caixa_movimento.Rows.Add(m);

            DataGridViewRow linha = caixa.grid_pagamentos.CurrentRow;
            linha.Cells["valor"].Value = (double)valor;
            linha.Cells["lanca"].Value = true;
            if (conta.Rows.Count > 0)
            {
                linha.Cells["auxiliar"].Value = conta.Rows[0]["auxiliar"];
                linha.Cells["nome_conta"].Value = conta.Rows[0]["descricao"];
            }
            DialogResult = DialogResult.OK;
        }
    }
}
