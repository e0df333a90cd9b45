// The purchasing module's forms whose open instances (static fields) the payment screens Fa_10_11 and
// Fi_26_00 read when a purchase calls them: just the members they read.
using System;
using System.Data;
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

    /// <summary>The purchase order's items: the grouping of orders (Ge_22_00) adds them through its binding source.</summary>
    public class Oc_01_00 : Form
    {
        public static Oc_01_00 oc_01_00;
        public dataset.dts4 dts4 = new dataset.dts4();
        public DataGridView grid1 = new DataGridView { AutoGenerateColumns = true };
        public BindingSource pedido_itemBindingSource;
        public ToolStripButton tbrNovoProduto = new ToolStripButton();
        public Label lblTotal = new Label();
        public Oc_01_00()
        {
            oc_01_00 = this;
            pedido_itemBindingSource = new BindingSource { DataSource = dts4, DataMember = "pedido_item" };
            grid1.DataSource = pedido_itemBindingSource;
        }
        /// <summary>Starts an empty purchase order.</summary>
        public void Novo() { dts4.pedido_item.Clear(); }
        public void CalculaTotalItem_a_item() { pedido_itemBindingSource.EndEdit(); }
    }

    /// <summary>The purchase order: its tabs and totals.</summary>
    public class Oc_02_00 : Form
    {
        public static Oc_02_00 oc_02_00;
        public TextBox txtCgcCic = new TextBox();
        public TabControl tabPedido = new TabControl();
        public TabPage tabCusto = new TabPage("Custo");
        public ToolStripButton tbrFechar = new ToolStripButton();
        public Oc_02_00() { oc_02_00 = this; }
        /// <summary>The items' total (quantity × price less discount) as text.</summary>
        public string TotalGrid()
        {
            double total = 0;
            if (Oc_01_00.oc_01_00 != null)
                foreach (DataRow r in Oc_01_00.oc_01_00.dts4.pedido_item.Rows)
                    if (r.RowState != DataRowState.Deleted)
                        total += Convert.ToDouble(r["quantidade"]) * Convert.ToDouble(r["unitario"]) - Convert.ToDouble(r["desconto"] == DBNull.Value ? 0 : r["desconto"]);
            return total.ToString("n2");
        }
        public void TotaisGerais() { }
    }

    /// <summary>The purchase order search.</summary>
    public class Oc_03_00 : Form
    {
        public Oc_03_00(int tipo, string origem) { Text = "Pesquisa de pedidos de compra"; }
    }
}
