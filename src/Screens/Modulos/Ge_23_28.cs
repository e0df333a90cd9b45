// financeiro.Ge_23_28: the lots (produtos_lote) one order item is taken from (Ge_23_23's ColLotes column). It lists
// the product's lots with their stock; the quantities typed, up to the item's quantity, replace the item's lots
// in the order screen's dtProdutosLote.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Mestre.classes;

namespace financeiro
{
    /// <summary>
    /// Each instance edits the lots of one order item; nothing is written to the order screen until
    /// Confirmar passes its check.
    /// </summary>
    public class Ge_23_28 : Meus_Controles.Form_pai2
    {
        public DataTable dtLotes;
        public DataGridView gridLotes;
        public Button btnConfirmar;
        private readonly int item;
        private readonly string codigo, nome;
        private readonly double quantidade;

        /// <summary>
        /// filhos holds the item's current lot rows, and their record_id values are matched against
        /// produtos_lote.record_id.
        /// </summary>
        public Ge_23_28(int item, string codigo, string nome, double quantidade, DataTable filhos)
        {
            this.item = item;
            this.codigo = codigo;
            this.nome = nome;
            this.quantidade = quantidade;
            Name = "Ge_23_28";
            Text = label_Controles.Text = "Lotes de " + codigo + " - " + nome + " (" + quantidade.ToString("n2") + ")";
            ClientSize = new Size(560, 340);
            // The 0::float8 column gives every lot an editable double quantity that starts at
            // zero, and ORDER BY validade lists the lots with the earliest validade first.
            dtLotes = new comandos_sql().RetornaDataSet("SELECT record_id, lote, validade, quantidade AS estoque, 0::float8 AS quantidade FROM produtos_lote " +
                "WHERE empresa_id = @empresa AND codigo = @codigo ORDER BY validade",
                new Dictionary<string, object> { { "empresa", Mestre.Properties.Settings.Default.SettingEmpresa }, { "codigo", codigo } }).Tables[0];
            // This pre-fills the quantities already chosen. A child row whose record_id is not
            // among this product's lots matches no row, so its quantity is not shown and is
            // dropped on Confirmar.
            foreach (DataRow f in filhos.Rows)
                foreach (DataRow l in dtLotes.Select("record_id = " + Convert.ToInt32(f["record_id"])))
                    l["quantidade"] = f["quantidade"];
            gridLotes = new DataGridView { Location = new Point(8, 46), Size = new Size(544, 250), AllowUserToAddRows = false, DataSource = dtLotes };
            btnConfirmar = new Button { Text = "Confirmar", Location = new Point(8, 304), Width = 100 };
            Controls.AddRange(new Control[] { gridLotes, btnConfirmar });
            btnConfirmar.Click += btnConfirmar_Click;
        }

        private void btnConfirmar_Click(object sender, EventArgs e)
        {
            // EndEdit commits the cell still being typed, so its value is included in the sum
            // below.
            gridLotes.EndEdit();
            // The total may be lower than the item's quantity but not higher. For example, an item
            // of 10 with lots of 6 and 5 gives 11 and is rejected, while 6 and 3 is accepted.
            if (dtLotes.Rows.Cast<DataRow>().Sum(r => Convert.ToDouble(r["quantidade"])) > quantidade)
            {
                MessageBox.Show("A quantidade dos lotes passa a do item!", "Atenção...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                return;
            }
            DataTable destino = Ge_23_23.ge_23_00.dtProdutosLote;
            // Apostrophes in the code are doubled so that the filter string stays valid. Only this
            // item's rows for this code are removed.
            foreach (DataRow r in destino.Select("codigo = '" + codigo.Replace("'", "''") + "' AND item = " + item)) r.Delete();
            foreach (DataRow l in dtLotes.Rows)
                if (Convert.ToDouble(l["quantidade"]) > 0)
                    destino.Rows.Add(codigo, l["lote"], nome, l["record_id"], item, Ge_23_23.ge_23_00.pega_tipo, l["quantidade"], l["validade"]);
            // AcceptChanges drops the deleted rows from the table and leaves the added ones
            // Unchanged.
            destino.AcceptChanges();
            Close();
        }
    }
}
