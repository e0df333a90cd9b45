// The purchasing module's forms whose open instances (static fields) the payment screens Fa_10_11 and
// Fi_26_00 read when a purchase calls them, and the purchase order the grouping of orders (Ge_22_00) builds:
// just the members they use.
using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;

namespace compras
{
    public class Co_07_00 : Form
    {
        public static Co_07_00 ComprasCompleto;
        public bool financeiro_impostos;
        public dataset.dts4 dts4 = new dataset.dts4();
        public int Fornecedor_id;
        public Co_07_00() { ComprasCompleto = this; }
    }

    public class Co_07_10 : Form
    {
        public static Co_07_10 PagamentoCompras;
        public DataTable ParametrosFinanceirosEspecificos = new DataTable();
        public Co_07_10() { PagamentoCompras = this; }
    }

    /// <summary>The purchase order's items, shown in the Itens tab of the purchase order Oc_02_00: the grouping of
    /// orders (Ge_22_00) adds them through its binding source; lblTotal, under the grid, holds their total.</summary>
    public class Oc_01_00 : Form
    {
        public static Oc_01_00 oc_01_00;
        public dataset.dts4 dts4 = new dataset.dts4();
        public DataGridView grid1 = new DataGridView { AutoGenerateColumns = false, AllowUserToAddRows = false, Dock = DockStyle.Fill };
        public BindingSource pedido_itemBindingSource;
        public ToolStripButton tbrNovoProduto = new ToolStripButton();
        public Label lblTotal = new Label { Dock = DockStyle.Bottom, TextAlign = ContentAlignment.MiddleRight };
        public Oc_01_00()
        {
            oc_01_00 = this;
            pedido_itemBindingSource = new BindingSource { DataSource = dts4, DataMember = "pedido_item" };
            foreach (string c in new[] { "item", "codigo", "produto", "unidade", "quantidade", "unitario", "desconto", "ipi" })
                grid1.Columns.Add(new DataGridViewTextBoxColumn { Name = c, HeaderText = c, DataPropertyName = c });
            grid1.DataSource = pedido_itemBindingSource;
            // Ge_22_00 adds each item with AddNew and fills it through Current. Mono's BindingSource leaves its position
            // where it was, so it is moved to the new item; and Mono's DataView tells of the item twice, the grid then
            // showing a second, empty row for it, so the grid is read again.
            pedido_itemBindingSource.ListChanged += (s, e) =>
            {
                if (e.ListChangedType != System.ComponentModel.ListChangedType.ItemAdded) return;
                if (grid1.Rows.Count > pedido_itemBindingSource.Count) pedido_itemBindingSource.ResetBindings(false);
                pedido_itemBindingSource.Position = e.NewIndex;
            };
            Controls.Add(grid1);
            Controls.Add(lblTotal);
        }
        /// <summary>Starts an empty purchase order.</summary>
        public void Novo() { dts4.pedido_item.Clear(); }
        public void CalculaTotalItem_a_item() { pedido_itemBindingSource.EndEdit(); }
    }

    /// <summary>The purchase order, a window of Ge_00_00: its items (Oc_01_00) and, once built, the Custo tab with its
    /// totals. Saving it belongs to the purchasing module, which this project does not hold.</summary>
    public class Oc_02_00 : Form
    {
        public static Oc_02_00 oc_02_00;
        public TextBox txtCgcCic = new TextBox();
        public TabControl tabPedido = new TabControl { Dock = DockStyle.Fill };
        public TabPage tabCusto = new TabPage("Custo");
        public ToolStripButton tbrFechar = new ToolStripButton("Fechar");
        private readonly Label lblTotais = new Label { Dock = DockStyle.Fill };
        public Oc_02_00()
        {
            oc_02_00 = this;
            Name = "Oc_02_00";
            Text = "Pedido de compra";
            Size = new Size(760, 420);
            if (Mestre.Ge_00_00.mestre != null) MdiParent = Mestre.Ge_00_00.mestre;
            var itens = new TabPage("Itens");
            itens.Controls.Add(new Oc_01_00 { TopLevel = false, FormBorderStyle = FormBorderStyle.None, Dock = DockStyle.Fill, Visible = true });
            tabPedido.TabPages.Add(itens);
            tabCusto.Controls.Add(lblTotais);
            tbrFechar.Click += (s, e) => Close();
            var barra = new ToolStrip();
            barra.Items.Add(tbrFechar);
            Controls.Add(tabPedido);
            Controls.Add(barra);
        }
        /// <summary>The items' total (quantity × price less discount) as text.</summary>
        public string TotalGrid()
        {
            double total = 0;
            if (Oc_01_00.oc_01_00 != null)
                foreach (DataRow r in Oc_01_00.oc_01_00.dts4.pedido_item.Rows)
                    if (r.RowState != DataRowState.Deleted)
                        total += ValorItem(r);
            return total.ToString("n2");
        }
        /// <summary>An item's value: quantity × price less discount.</summary>
        private static double ValorItem(DataRow r)
        {
            return Convert.ToDouble(r["quantidade"]) * Convert.ToDouble(r["unitario"]) - Convert.ToDouble(r["desconto"] == DBNull.Value ? 0 : r["desconto"]);
        }
        /// <summary>Shows the order's totals on the Custo tab: the items (quantity × price less discount), their IPI
        /// (the items' value × ipi %) and the order's total.</summary>
        public void TotaisGerais()
        {
            double itens = 0, ipi = 0;
            foreach (DataRow r in Oc_01_00.oc_01_00.dts4.pedido_item.Rows)
                if (r.RowState != DataRowState.Deleted)
                {
                    double valor = ValorItem(r);
                    itens += valor;
                    ipi += Math.Round(valor * Convert.ToDouble(r["ipi"] == DBNull.Value ? 0 : r["ipi"]) / 100, 2);
                }
            lblTotais.Text = "Itens: " + itens.ToString("n2") + "\nIPI: " + ipi.ToString("n2") + "\nTotal do pedido: " + (itens + ipi).ToString("n2");
        }
    }

    /// <summary>The purchase order search.</summary>
    public class Oc_03_00 : Form
    {
        public Oc_03_00(int tipo, string origem) { Text = "Pesquisa de pedidos de compra"; }
    }
}
