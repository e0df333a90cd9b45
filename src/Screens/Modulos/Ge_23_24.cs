// financeiro.Ge_23_24: the product search of the sales order Ge_23_23 (btnAddItem). It lists the company's
// active products (estoque) with their price in the client's price table (estoque_venda, converted from a
// foreign currency by moedas) and stock; Adicionar puts the chosen one, with the typed quantity, as a new
// item of the open order (Ge_23_23.ge_23_00).
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using Mestre.classes;

namespace financeiro
{
    public class Ge_23_24 : Meus_Controles.Form_pai2
    {
        /// <summary>
        /// Holds the last instance built, which the constructor sets.
        /// </summary>
        public static Ge_23_24 ge_23_24;
        public TextBox txtFiltro, txtQuantidade;
        public DataGridView grid1;
        public Button btnFiltrar, btnAdicionar;
        public DataTable dtProdutos = new DataTable();
        /// <summary>
        /// One comandos_sql serves every search of this form.
        /// </summary>
        private readonly comandos_sql sql = new comandos_sql();

        public Ge_23_24()
        {
            ge_23_24 = this;
            Name = "Ge_23_24";
            Text = label_Controles.Text = "Pesquisa de produtos";
            ClientSize = new Size(760, 420);
            Controls.Add(new Label { Text = "Código ou nome", Location = new Point(8, 46), AutoSize = true });
            txtFiltro = new TextBox { Name = "txtFiltro", Location = new Point(8, 64), Width = 300 };
            btnFiltrar = new Button { Name = "btnFiltrar", Text = "Filtrar", Location = new Point(316, 62), Width = 80 };
            Controls.Add(new Label { Text = "Quantidade", Location = new Point(420, 46), AutoSize = true });
            // The quantity starts at 1, so a double-click adds one unit unless the user changes
            // it.
            txtQuantidade = new TextBox { Name = "txtQuantidade", Location = new Point(420, 64), Width = 80, Text = "1" };
            btnAdicionar = new Button { Name = "btnAdicionar", Text = "Adicionar", Location = new Point(508, 62), Width = 90 };
            grid1 = new DataGridView
            {
                Name = "grid1", Location = new Point(8, 96), Size = new Size(744, 316), ReadOnly = true, AllowUserToAddRows = false,
                SelectionMode = DataGridViewSelectionMode.FullRowSelect, MultiSelect = false
            };
            Controls.AddRange(new Control[] { txtFiltro, btnFiltrar, txtQuantidade, btnAdicionar, grid1 });
            btnFiltrar.Click += btnFiltrar_Click;
            btnAdicionar.Click += btnAdicionar_Click;
            // A double-click on a data row adds the current row with the typed quantity, the same
            // as the Adicionar button; a click on the header, where RowIndex is -1, is ignored.
            grid1.CellDoubleClick += (s, e) => { if (e.RowIndex >= 0) btnAdicionar_Click(s, e); };
            txtFiltro.KeyDown += (s, e) => { if (e.KeyCode == Keys.Enter) btnFiltrar_Click(s, e); };
            // The list is filled once, when the form is first shown, with an empty filter; '%%'
            // then matches every active product of the company.
            Shown += btnFiltrar_Click;
        }

        public void btnFiltrar_Click(object sender, EventArgs e)
        {
            // The company and the client's price table come from the open order screen, which must
            // exist before a search runs.
            Ge_23_23 pedido = Ge_23_23.ge_23_00;
            // The price comes from estoque_venda for the client's table and is 0 when that table
            // has no row for the product. When moeda > 1 it is multiplied by the moedas rate, or
            // by 1 when no rate exists; for example, price 10 at rate 5.2 gives 52. Left joins
            // keep products that have no price, rate or unit.
            dtProdutos = sql.RetornaDataSet(
                "SELECT e.codigo, e.nome, COALESCE(ev.valor, 0) * CASE WHEN e.moeda > 1 THEN COALESCE(m.valor, 1) ELSE 1 END AS valor, e.quantidade, " +
                "e.record_id, e.tipo, e.unidade, COALESCE(u.abreviado, '') AS abreviado, e.teto, e.aliquota, e.icmsv, e.ipi, e.cfo_saida, e.cf_codigo, e.marca, e.local " +
                "FROM estoque e LEFT JOIN estoque_venda ev ON ev.empresa_id = e.empresa_id AND ev.codigo = e.codigo AND ev.tabela = @tabela " +
                "LEFT JOIN moedas m ON m.empresa_id = e.empresa_id AND m.de = e.moeda LEFT JOIN unidade u ON u.record_id = e.unidade " +
                "WHERE e.empresa_id = @empresa AND e.situacao = true AND (e.codigo ILIKE @filtro OR e.nome ILIKE @filtro) ORDER BY e.nome",
                new Dictionary<string, object>
                {
                    { "empresa", pedido.Empresa_id }, { "tabela", (int)pedido.TabelaCliente }, { "filtro", "%" + txtFiltro.Text.Trim() + "%" }
                }).Tables[0];
            grid1.DataSource = dtProdutos;
        }

        private void btnAdicionar_Click(object sender, EventArgs e)
        {
            double quantidade;
            // The add is skipped when no row is current, when the quantity does not parse (it is
            // parsed in the current culture), or when the quantity is 0 or less.
            if (grid1.CurrentRow == null || !double.TryParse(txtQuantidade.Text, out quantidade) || quantidade <= 0) return;
            AdicionaItem(((DataRowView)grid1.CurrentRow.DataBoundItem).Row, quantidade);
        }

        /// <summary>Adds the product as the next item of the open order and updates its totals.</summary>
        public void AdicionaItem(DataRow produto, double quantidade)
        {
            Ge_23_23 pedido = Ge_23_23.ge_23_00;
            DataRow r = pedido.dts4.pedido_item.NewRow();
            // Every writable column that is not computed gets a default first: false for booleans,
            // "" for strings, and 0 converted to the column's type for the rest. Columns not set
            // below therefore are not left DBNull.
            foreach (DataColumn c in r.Table.Columns)
                if (c.Expression == "" && !c.ReadOnly)
                    r[c] = c.DataType == typeof(bool) ? (object)false : c.DataType == typeof(string) ? "" : Convert.ChangeType(0, c.DataType);
            // The counter goes up before use, so item and produto_id share the new value; for
            // example, 3 becomes 4.
            pedido.NumeroIndice++;
            r["empresa_id"] = pedido.Empresa_id;
            r["uso"] = 1;
            // The item takes the order number from the header row, or 0 when no header is loaded
            // yet.
            r["pedido"] = pedido.dts4.pedido.Rows.Count > 0 ? pedido.dts4.pedido.Rows[0]["pedido"] : 0;
            r["item"] = pedido.NumeroIndice;
            r["status"] = true;
            r["situacao"] = true;
            r["tipo"] = 1;
            r["operacao"] = false;
            r["codigo"] = produto["codigo"];
            r["produto"] = produto["nome"];
            r["produto_id"] = pedido.NumeroIndice;
            r["estoque_id"] = produto["record_id"];
            r["tipo_produto"] = produto["tipo"];
            r["unidade"] = produto["abreviado"];
            r["unidade_nro"] = produto["unidade"];
            r["quantidade"] = quantidade;
            r["unitario"] = Convert.ToDouble(produto["valor"]);
            r["teto"] = produto["teto"];
            r["aliquota"] = produto["aliquota"];
            r["icmsv"] = produto["icmsv"];
            r["ipi"] = produto["ipi"];
            // The client's CFO is used when it is not blank; otherwise the product's cfo_saida is
            // used.
            r["cfo"] = pedido.CfoCliente.Trim().Length > 0 ? pedido.CfoCliente : produto["cfo_saida"].ToString();
            r["cf_codigo"] = produto["cf_codigo"];
            r["marca"] = produto["marca"];
            r["local"] = produto["local"];
            r["qtd_estoque"] = produto["quantidade"];
            // The quantity and value decimal places are copied from the order screen's settings
            // for each item.
            r["decimaisq"] = pedido.casas_decimais_qtd;
            r["decimaisu"] = pedido.casas_decimais_valor;
            pedido.dts4.pedido_item.Rows.Add(r);
            // Once an item exists, closing the order, the quote and the commission are enabled.
            pedido.btnFechaPedido.Enabled = pedido.btnOrcamento.Enabled = pedido.btn_comissao.Enabled = true;
            // The totals are recalculated after Rows.Add, so the new row is counted.
            pedido.totalpedido();
        }
    }
}
