// financeiro.Ge_14_01: which columns of the order screen's item grid (Ge_23_23.grid1) are shown. Each column
// is listed with a check; the checks show or hide it at once.
using System.Drawing;
using System.Windows.Forms;

namespace financeiro
{
    public class Ge_14_01 : Meus_Controles.Form_pai2
    {
        public CheckedListBox listaColunas;

        public Ge_14_01(string formulario)
        {
            Name = "Ge_14_01";
            Text = label_Controles.Text = "Colunas - " + formulario;
            ClientSize = new Size(300, 360);
            listaColunas = new CheckedListBox { Location = new Point(8, 46), Size = new Size(284, 306), CheckOnClick = true };
            Controls.Add(listaColunas);
            DataGridView grid = Ge_23_23.ge_23_00.grid1;
            foreach (DataGridViewColumn c in grid.Columns)
                listaColunas.Items.Add(c.HeaderText, c.Visible);
            listaColunas.ItemCheck += (s, e) => grid.Columns[e.Index].Visible = e.NewValue == CheckState.Checked;
        }
    }
}
