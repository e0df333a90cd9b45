// financeiro.Ge_14_02: the order of the items in the order screen (Ge_23_23.grid1): the column chosen sorts the
// items and is kept as the screen's campo_ordenacao.
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace financeiro
{
    /// <summary>
    /// Each column the item grid binds to a field can be picked, and the choice is applied both as
    /// the binding source's sort and as the order screen's campo_ordenacao.
    /// </summary>
    public class Ge_14_02 : Meus_Controles.Form_pai2
    {
        public ComboBox cbColuna;
        public Button btnOk;

        public Ge_14_02()
        {
            Name = "Ge_14_02";
            Text = label_Controles.Text = "Ordem dos itens";
            ClientSize = new Size(300, 120);
            cbColuna = new ComboBox { Location = new Point(8, 50), Width = 200, DropDownStyle = ComboBoxStyle.DropDownList };
            btnOk = new Button { Text = "OK", Location = new Point(216, 48), Width = 70 };
            Controls.AddRange(new Control[] { cbColuna, btnOk });
            DataGridView grid = Ge_23_23.ge_23_00.grid1;
            foreach (DataGridViewColumn c in grid.Columns)
                if (c.DataPropertyName != "") cbColuna.Items.Add(c.DataPropertyName);
            btnOk.Click += (s, e) =>
            {
                // With nothing picked, OK does nothing and the form stays open.
                if (cbColuna.SelectedItem == null) return;
                Ge_23_23.ge_23_00.campo_ordenacao = cbColuna.SelectedItem.ToString();
                // A bare column name in BindingSource.Sort sorts ascending.
                Ge_23_23.ge_23_00.pedido_itemBindingSource.Sort = Ge_23_23.ge_23_00.campo_ordenacao;
                Close();
            };
        }
    }
}
