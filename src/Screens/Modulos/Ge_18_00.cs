// financeiro.Ge_18_00: the search of sales orders (tipo "pedido") or of their invoices (tipo "nota") that the
// sales order Ge_23_23 opens. It lists the company's orders, by client name or, with rbPorNumero, by the
// number typed (txtCupom); choosing one puts its number in the order screen's txtPedido (or txtNota).
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using Mestre.classes;

namespace financeiro
{
    public class Ge_18_00 : Meus_Controles.Form_pai2
    {
        public int Empresa = Mestre.Properties.Settings.Default.SettingEmpresa;
        /// <summary>Set by the grouping of orders (Ge_22_00), which takes the chosen order from dtPedidos.</summary>
        public bool mostrar_selecionado = false;
        public RadioButton rbPorNome, rbPorNumero;
        public TextBox txtCupom;
        public DataGridView grid1;
        public DataTable dtPedidos = new DataTable();
        /// <summary>
        /// Only the value "nota" of tipo changes anything: it sets the title and sends the chosen
        /// number to txtNota, and any other value sends it to txtPedido.
        /// </summary>
        private readonly string origem, tipo;

        public Ge_18_00(string origem, string tipo)
        {
            this.origem = origem;
            this.tipo = tipo;
            Name = "Ge_18_00";
            Text = label_Controles.Text = tipo == "nota" ? "Pesquisa de notas" : "Pesquisa de pedidos";
            ClientSize = new Size(640, 400);
            rbPorNome = new RadioButton { Text = "Por cliente", Location = new Point(8, 46), Checked = true, Width = 100 };
            rbPorNumero = new RadioButton { Text = "Por número", Location = new Point(112, 46), Width = 100 };
            txtCupom = new TextBox { Name = "txtCupom", Location = new Point(220, 46), Width = 200 };
            grid1 = new DataGridView { Location = new Point(8, 76), Size = new Size(624, 316), ReadOnly = true, AllowUserToAddRows = false,
                SelectionMode = DataGridViewSelectionMode.FullRowSelect };
            Controls.AddRange(new Control[] { rbPorNome, rbPorNumero, txtCupom, grid1 });
            // CheckedChanged fires when the radio is checked and when it is unchecked, so
            // switching either way empties the box and focuses it.
            rbPorNumero.CheckedChanged += rbPorNumero_CheckedChanged;
            txtCupom.Validating += txtCupom_Validating;
            // Enter runs the same search as leaving the box, with a fresh CancelEventArgs that is
            // never read.
            txtCupom.KeyDown += (s, e) => { if (e.KeyCode == Keys.Enter) txtCupom_Validating(s, new CancelEventArgs()); };
            grid1.CellDoubleClick += (s, e) => { if (e.RowIndex >= 0) Escolhe(); };
            // The first search runs with an empty box and rbPorNome checked, so the filter is '%%'
            // and all the company's orders in use are listed.
            Shown += (s, e) => txtCupom_Validating(s, new CancelEventArgs());
        }

        public void rbPorNumero_CheckedChanged(object sender, EventArgs e)
        {
            txtCupom.Clear();
            txtCupom.Focus();
        }

        public void txtCupom_Validating(object sender, CancelEventArgs e)
        {
            long numero;
            // The number search is used only when rbPorNumero is checked and the text parses as a
            // long; with "12a" it falls back to a name search on "%12a%".
            bool por_numero = rbPorNumero.Checked && long.TryParse(txtCupom.Text.Trim(), out numero);
            // The total adds quantidade * unitario + frete - desconto over the items whose status
            // is true, and is 0 when there are none; for example, 2 × 10 + 5 - 1 gives 24. Both
            // @numero and @nome are always sent, even though the SQL uses only one of them.
            dtPedidos = new comandos_sql().RetornaDataSet(
                "SELECT p.pedido, d.nome AS cliente, p.emissao, p.situacao, " +
                "(SELECT COALESCE(SUM(i.quantidade * i.unitario + i.frete - i.desconto), 0) FROM pedido_item i WHERE i.empresa_id = p.empresa_id AND i.uso = 1 AND i.pedido = p.pedido AND i.status) AS total " +
                "FROM pedido p JOIN diversos d ON d.record_id = p.cliente_id WHERE p.empresa_id = @empresa AND p.uso = 1 " +
                (por_numero ? "AND p.pedido = @numero " : "AND d.nome ILIKE @nome ") + "ORDER BY p.pedido DESC",
                new Dictionary<string, object> { { "empresa", Empresa }, { "numero", por_numero ? long.Parse(txtCupom.Text.Trim()) : 0 }, { "nome", "%" + txtCupom.Text.Trim() + "%" } }).Tables[0];
            // Each search builds a new DataTable, so dtPedidos and the grid always show the latest
            // result.
            grid1.DataSource = dtPedidos;
        }

        /// <summary>Hands the chosen order to the order screen and closes.</summary>
        private void Escolhe()
        {
            // Nothing happens when no row is current or when no order screen is open.
            if (grid1.CurrentRow == null || Ge_23_23.ge_23_00 == null) return;
            // The number is read from the "pedido" column of the row bound to the current grid
            // row.
            string numero = ((DataRowView)grid1.CurrentRow.DataBoundItem)["pedido"].ToString();
            if (tipo == "nota")
                Ge_23_23.ge_23_00.txtNota.Text = numero;
            else
                Ge_23_23.ge_23_00.txtPedido.Text = numero;
            Close();
        }
    }
}
