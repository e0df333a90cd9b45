// financeiro.Ge_23_25: the cost centres of one order item (Ge_23_23's centro_de_custo column). tipo 1 (open order)
// shares the item's value over the centres chosen, into the order screen's DTcentro_custo_m; tipo 2 (closed order)
// only shows what was booked (dtCentroFechado / dtCentrosFinal, filled by the caller).
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Mestre.classes;

namespace financeiro
{
    public class Ge_23_25 : Meus_Controles.Form_pai2
    {
        public DataTable dtCentroFechado = new DataTable();
        public DataTable dtCentrosFinal = new DataTable();
        public ComboBox cbCentro;
        public TextBox txtValor;
        public Button btnAdicionar;
        public DataGridView gridCentros;
        /// <summary>
        /// The first row of the order's items that is not deleted and has this item number, or null
        /// when there is none. Deleted rows are skipped because reading their fields throws.
        /// </summary>
        private readonly DataRow item;
        private readonly int numero_item;

        public Ge_23_25(DataTable itens, int numero_item, int tipo)
        {
            this.numero_item = numero_item;
            item = itens.Rows.Cast<DataRow>().FirstOrDefault(r => r.RowState != DataRowState.Deleted && Convert.ToInt32(r["item"]) == numero_item);
            Name = "Ge_23_25";
            Text = label_Controles.Text = "Centros de custo do item " + numero_item;
            ClientSize = new Size(560, 340);
            cbCentro = new ComboBox { Location = new Point(8, 50), Width = 300, DropDownStyle = ComboBoxStyle.DropDownList };
            txtValor = new TextBox { Location = new Point(316, 50), Width = 100 };
            btnAdicionar = new Button { Text = "Adicionar", Location = new Point(424, 48), Width = 90 };
            gridCentros = new DataGridView { Location = new Point(8, 80), Size = new Size(544, 252), ReadOnly = true, AllowUserToAddRows = false };
            Controls.AddRange(new Control[] { cbCentro, txtValor, btnAdicionar, gridCentros });
            // Only tipo 1 loads the centres and wires Adicionar; any other tipo hides the inputs
            // and leaves the form read-only.
            if (tipo == 1)
            {
                cbCentro.DataSource = new comandos_sql().RetornaDataSet("SELECT auxiliar, descricao FROM centro_custo WHERE empresa_id = @empresa ORDER BY descricao",
                    new Dictionary<string, object> { { "empresa", Mestre.Properties.Settings.Default.SettingEmpresa } }).Tables[0];
                cbCentro.DisplayMember = "descricao";
                cbCentro.ValueMember = "auxiliar";
                // The suggested value is the item's quantidade × unitario in the current culture's
                // n2 format; for example, 3 × 12.5 gives 37.50.
                if (item != null) txtValor.Text = (Convert.ToDouble(item["quantidade"]) * Convert.ToDouble(item["unitario"])).ToString("n2");
                // This refers to the order screen's table itself, so rows added here go straight
                // into DTcentro_custo_m.
                dtCentrosFinal = Ge_23_23.ge_23_00.DTcentro_custo_m;
                btnAdicionar.Click += btnAdicionar_Click;
            }
            else
                cbCentro.Visible = txtValor.Visible = btnAdicionar.Visible = false;
            // The grid is bound on Shown and not in the constructor, so a tipo 2 caller can fill
            // dtCentrosFinal after building the form.
            Shown += (s, e) => gridCentros.DataSource = dtCentrosFinal;
        }

        private void btnAdicionar_Click(object sender, EventArgs e)
        {
            double valor;
            // A centre and a value that parses are required; the value is not checked against the
            // item's total, and adding the same centre twice adds two rows.
            if (cbCentro.SelectedValue == null || !double.TryParse(txtValor.Text, out valor)) return;
            // Columns are added only when missing, so the first add gives an empty table its shape
            // and a table that already has them is left as it is.
            foreach (string c in new[] { "item", "auxiliar" })
                if (!dtCentrosFinal.Columns.Contains(c)) dtCentrosFinal.Columns.Add(c, typeof(int));
            if (!dtCentrosFinal.Columns.Contains("centro")) dtCentrosFinal.Columns.Add("centro", typeof(string));
            if (!dtCentrosFinal.Columns.Contains("valor")) dtCentrosFinal.Columns.Add("valor", typeof(double));
            DataRow r = dtCentrosFinal.NewRow();
            // Each row carries its item number, because the shared table holds the centres of
            // every item of the order.
            r["item"] = numero_item;
            r["auxiliar"] = Convert.ToInt32(cbCentro.SelectedValue);
            r["centro"] = cbCentro.Text;
            r["valor"] = valor;
            dtCentrosFinal.Rows.Add(r);
        }
    }
}
