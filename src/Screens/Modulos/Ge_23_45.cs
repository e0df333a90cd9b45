// financeiro.Ge_23_45: the composition (structure) of one order item (Ge_23_23's colEstrutura): the components
// in dtIngrediente, with their quantities. Adicionar puts a product typed by code; Salvar hands the list back
// to the order screen (Ge_23_23.dtIngrediente) in place of the item's earlier composition.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Mestre.classes;

namespace financeiro
{
    public class Ge_23_45 : Meus_Controles.Form_pai2
    {
        /// <summary>
        /// The constructor points this at the most recently created instance.
        /// </summary>
        public static Ge_23_45 ge_23_45;
        public DataTable dtIngrediente = new DataTable();
        /// <summary>
        /// lblItem and lblCodigo are never filled here, but Adicionar and Salvar both read them.
        /// lblItem must hold an integer, or int.Parse throws.
        /// </summary>
        public Label lblItem, lblCodigo, lblProduto, lblQtd, lblPesquisaProduto;
        public TextBox txtQtdProduto, txtCodigoProduto;
        public ToolStrip barra;
        public ToolStripButton toolStripAdicionar, toolStripSalvar;
        public DataGridView gridItens;

        public Ge_23_45()
        {
            ge_23_45 = this;
            Name = "Ge_23_45";
            Text = label_Controles.Text = "Composição do item";
            ClientSize = new Size(600, 400);
            foreach (string c in new[] { "codigo", "produto", "codigo_pai", "abc" }) dtIngrediente.Columns.Add(c, typeof(string));
            foreach (string c in new[] { "item", "pedido", "uso" }) dtIngrediente.Columns.Add(c, typeof(int));
            dtIngrediente.Columns.Add("quantidade", typeof(double));
            barra = new ToolStrip();
            toolStripAdicionar = new ToolStripButton("Adicionar");
            toolStripSalvar = new ToolStripButton("Salvar");
            barra.Items.AddRange(new ToolStripItem[] { toolStripAdicionar, toolStripSalvar });
            lblItem = new Label { Location = new Point(8, 70), Width = 40 };
            lblCodigo = new Label { Location = new Point(52, 70), Width = 100 };
            lblProduto = new Label { Location = new Point(156, 70), Width = 300 };
            lblPesquisaProduto = new Label { Text = "Código", Location = new Point(8, 96), Width = 50 };
            txtCodigoProduto = new TextBox { Location = new Point(60, 94), Width = 120 };
            lblQtd = new Label { Text = "Qtde.", Location = new Point(190, 96), Width = 40 };
            txtQtdProduto = new TextBox { Location = new Point(232, 94), Width = 70, Text = "1" };
            // Because columns are not generated, only the four columns added below appear. The
            // item, pedido, uso, codigo_pai and abc columns stay in the table but are hidden.
            gridItens = new DataGridView { Location = new Point(8, 124), Size = new Size(584, 268), AutoGenerateColumns = false, AllowUserToAddRows = false, DataSource = dtIngrediente };
            gridItens.Columns.Add(new DataGridViewTextBoxColumn { Name = "codigo", HeaderText = "Código", DataPropertyName = "codigo", ReadOnly = true });
            gridItens.Columns.Add(new DataGridViewTextBoxColumn { Name = "produto", HeaderText = "Produto", DataPropertyName = "produto", ReadOnly = true, Width = 280 });
            // quantidade is the only column the user can edit in the grid.
            gridItens.Columns.Add(new DataGridViewTextBoxColumn { Name = "quantidade", HeaderText = "Quantidade", DataPropertyName = "quantidade" });
            gridItens.Columns.Add(new DataGridViewButtonColumn { Name = "colExcluir", HeaderText = "Excluir", Text = "X", UseColumnTextForButtonValue = true });
            Controls.AddRange(new Control[] { lblItem, lblCodigo, lblProduto, lblPesquisaProduto, txtCodigoProduto, lblQtd, txtQtdProduto, gridItens, barra });
            toolStripAdicionar.Click += toolStripAdicionar_Click;
            toolStripSalvar.Click += toolStripSalvar_Click;
            gridItens.CellContentClick += (s, e) =>
            {
                // RowIndex >= 0 skips clicks on the header. Delete removes a row that was added
                // and not yet accepted outright, and marks any other row Deleted; Salvar skips
                // Deleted rows.
                if (e.RowIndex >= 0 && gridItens.Columns[e.ColumnIndex].Name == "colExcluir")
                    ((DataRowView)gridItens.Rows[e.RowIndex].DataBoundItem).Row.Delete();
            };
        }

        private void toolStripAdicionar_Click(object sender, EventArgs e)
        {
            double qtd;
            // Quantity text that does not parse in the current culture makes the click do nothing,
            // with no message.
            if (!double.TryParse(txtQtdProduto.Text, out qtd)) return;
            // The product is looked up by its exact trimmed code in the current company's estoque.
            // If nothing matches, no row is added.
            DataTable p = new comandos_sql().RetornaDataSet("SELECT codigo, nome, abc FROM estoque WHERE empresa_id = @empresa AND codigo = @codigo",
                new Dictionary<string, object> { { "empresa", Mestre.Properties.Settings.Default.SettingEmpresa }, { "codigo", txtCodigoProduto.Text.Trim() } }).Tables[0];
            if (p.Rows.Count == 0) return;
            DataRow r = dtIngrediente.NewRow();
            r["codigo"] = p.Rows[0]["codigo"];
            r["produto"] = p.Rows[0]["nome"];
            r["abc"] = p.Rows[0]["abc"];
            r["quantidade"] = qtd;
            r["item"] = int.Parse(lblItem.Text);
            // uso and pedido get the same fixed values on every row added here.
            r["uso"] = 33;
            r["pedido"] = 0;
            // codigo_pai ties the component to the item's product, and Salvar uses it to find the
            // item's earlier composition.
            r["codigo_pai"] = lblCodigo.Text;
            dtIngrediente.Rows.Add(r);
        }

        private void toolStripSalvar_Click(object sender, EventArgs e)
        {
            DataTable destino = Ge_23_23.ge_23_00.dtIngrediente;
            // The item's earlier composition is matched by parent code and item number, with
            // apostrophes doubled to keep the filter valid.
            foreach (DataRow r in destino.Select("codigo_pai = '" + lblCodigo.Text.Replace("'", "''") + "' AND item = " + int.Parse(lblItem.Text)))
                r.Delete();
            // Deleted rows are skipped because their current values can no longer be read.
            // ImportRow copies each remaining row into the order screen's table.
            foreach (DataRow r in dtIngrediente.Rows.Cast<DataRow>().Where(r => r.RowState != DataRowState.Deleted))
                destino.ImportRow(r);
            // AcceptChanges removes the deleted rows from the order screen's table and commits the
            // imported ones.
            destino.AcceptChanges();
            Close();
        }
    }
}
