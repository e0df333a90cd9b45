// Meus_Controles.Grid3: the screens' data grid: alternating row colour, gradient column and row headers,
// columns shown with decimals (colunas_decimais) or as numbers (colunas_numerico), upper-case editing
// (texto_maiusculo) and, when Max_de_linhas is above zero, no more new rows than that. Mono's combo-box
// cells neither show the name their list gives a value nor select the value in the editing combo, nor take
// the chosen item's value back: the grid does the three, as .NET's combo-box cells do.
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace Meus_Controles
{
    /// <summary>
    /// Adds its behaviour through overrides of the grid's own handlers, so nothing needs wiring by
    /// the screens.
    /// </summary>
    public class Grid3 : DataGridView
    {
        /// <summary>
        /// The WhiteSmoke start value reaches AlternatingRowsDefaultCellStyle only when the
        /// AlternateRowColor setter runs.
        /// </summary>
        private Color alternate = Color.WhiteSmoke;

        public Grid3()
        {
            DoubleBuffered = true;
            // Header visual styles are off so the header cell styles, such as
            // ColumnHeaderForeColor, take effect.
            EnableHeadersVisualStyles = false;
            ColumnHeaderCor_Inicial = Color.White;
            ColumnHeaderCor_Final = Color.SteelBlue;
            ColumnHeaderForeColor = Color.Black;
            RowHeaderCor_Inicial = Color.White;
            RowHeaderCor_Final = Color.SteelBlue;
        }

        public Color AlternateRowColor
        {
            get { return alternate; }
            set { alternate = value; AlternatingRowsDefaultCellStyle.BackColor = value; }
        }

        public Color ColumnHeaderCor_Inicial { get; set; }
        public Color ColumnHeaderCor_Final { get; set; }
        public Color ColumnHeaderForeColor
        {
            // Has no field of its own: it reads and writes the column-header default style
            // directly.
            get { return ColumnHeadersDefaultCellStyle.ForeColor; }
            set { ColumnHeadersDefaultCellStyle.ForeColor = value; }
        }
        public Color RowHeaderCor_Inicial { get; set; }
        public Color RowHeaderCor_Final { get; set; }

        /// <summary>Names of the columns shown with two decimals.</summary>
        public string[] colunas_decimais { get; set; }

        /// <summary>Names of the columns that take digits only.</summary>
        public string[] colunas_numerico { get; set; }

        /// <summary>
        /// Zero or less means no row limit.
        /// </summary>
        public int Max_de_linhas { get; set; }

        public bool texto_maiusculo { get; set; }

        protected override void OnColumnAdded(DataGridViewColumnEventArgs e)
        {
            base.OnColumnAdded(e);
            // The list is checked only as each column is added, so names put into colunas_decimais
            // later do not change existing columns.
            if (colunas_decimais != null && System.Array.IndexOf(colunas_decimais, e.Column.Name) >= 0)
            {
                e.Column.DefaultCellStyle.Format = "N2";
                e.Column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
            }
        }

        protected override void OnEditingControlShowing(DataGridViewEditingControlShowingEventArgs e)
        {
            base.OnEditingControlShowing(e);
            var combo = e.Control as ComboBox;
            var colunaCombo = CurrentCell != null ? Columns[CurrentCell.ColumnIndex] as DataGridViewComboBoxColumn : null;
            // Only applies when the editing combo has a list. It selects the item whose
            // ValueMember matches the cell value, so the dropdown opens on the stored value.
            if (combo != null && colunaCombo != null && combo.DataSource != null)
            {
                object item = ItemDaLista(colunaCombo, CurrentCell.Value, colunaCombo.ValueMember);
                if (item != null) combo.SelectedItem = item;
            }
            var tb = e.Control as TextBox;
            if (tb == null) return;
            // Casing is set again every time an editor is shown, so one column's setting never
            // carries over to the next cell.
            tb.CharacterCasing = texto_maiusculo ? CharacterCasing.Upper : CharacterCasing.Normal;
            // The handler is removed first, so it is never attached twice and does not linger on
            // other columns. It is then re-added only for columns named in colunas_numerico.
            tb.KeyPress -= SoNumeros;
            if (CurrentCell != null && colunas_numerico != null
                && System.Array.IndexOf(colunas_numerico, Columns[CurrentCell.ColumnIndex].Name) >= 0)
                tb.KeyPress += SoNumeros;
        }

        private static void SoNumeros(object sender, KeyPressEventArgs e)
        {
            // Control keys, digits, comma and minus pass; anything else is swallowed. For example,
            // "-12,5" can be typed, but "." and letters cannot.
            if (!char.IsControl(e.KeyChar) && !char.IsDigit(e.KeyChar) && e.KeyChar != ',' && e.KeyChar != '-')
                e.Handled = true;
        }

        /// <summary>The item of the combo-box column's list whose ValueMember is the value, or null.</summary>
        private static object ItemDaLista(DataGridViewComboBoxColumn coluna, object valor, string membro)
        {
            // ListBindingHelper.GetList turns a list source such as a DataTable into its list, for
            // example the table's default view.
            var lista = ListBindingHelper.GetList(coluna.DataSource) as IList;
            // Returns null when the source is not a list, the value is null, or no ValueMember is
            // set.
            if (lista == null || valor == null || string.IsNullOrEmpty(membro)) return null;
            foreach (object item in lista)
            {
                PropertyDescriptor p = TypeDescriptor.GetProperties(item)[membro];
                // Values are compared as strings, so an int 5 in the cell matches a long 5 or "5"
                // in the list. The first match wins.
                if (p != null && System.Convert.ToString(p.GetValue(item)) == System.Convert.ToString(valor)) return item;
            }
            return null;
        }

        private static object Membro(object item, string membro)
        {
            // The named property must exist on the item, because the descriptor is used without a
            // null check.
            return TypeDescriptor.GetProperties(item)[membro].GetValue(item);
        }

        protected override void OnCellFormatting(DataGridViewCellFormattingEventArgs e)
        {
            base.OnCellFormatting(e);
            var coluna = e.ColumnIndex >= 0 ? Columns[e.ColumnIndex] as DataGridViewComboBoxColumn : null;
            // Only runs when no earlier step has applied formatting. For example, a cell holding
            // 3, with ValueMember id and DisplayMember nome, shows the nome of the list item whose
            // id is 3.
            object item = coluna != null && !e.FormattingApplied ? ItemDaLista(coluna, e.Value, coluna.ValueMember) : null;
            // With no matching item or no DisplayMember, the value is left to the default
            // formatting.
            if (item == null || string.IsNullOrEmpty(coluna.DisplayMember)) return;
            e.Value = Membro(item, coluna.DisplayMember);
            e.FormattingApplied = true;
        }

        /// <summary>Mono parses the chosen name itself as the value, which fails: the chosen item's value is
        /// taken instead and the edit ends.</summary>
        protected override void OnDataError(bool displayErrorDialogIfNoHandler, DataGridViewDataErrorEventArgs e)
        {
            var combo = EditingControl as ComboBox;
            var coluna = e.ColumnIndex >= 0 ? Columns[e.ColumnIndex] as DataGridViewComboBoxColumn : null;
            // Handles only commit errors from a combo editor that has a selected item and a column
            // ValueMember. Every other error goes to the base handling.
            if ((e.Context & DataGridViewDataErrorContexts.Commit) != 0 && combo != null && coluna != null
                && combo.SelectedItem != null && !string.IsNullOrEmpty(coluna.ValueMember))
            {
                CurrentCell.Value = Membro(combo.SelectedItem, coluna.ValueMember);
                CancelEdit();
                // Marks the error as handled, so no exception or dialog follows.
                e.ThrowException = false;
                return;
            }
            base.OnDataError(displayErrorDialogIfNoHandler, e);
        }

        protected override void OnUserAddedRow(DataGridViewRowEventArgs e)
        {
            base.OnUserAddedRow(e);
            // Rows.Count includes the empty new row. With Max_de_linhas 3, starting a third row
            // gives a count of 4, so adding stops and three rows remain. Nothing here turns adding
            // back on.
            if (Max_de_linhas > 0 && Rows.Count > Max_de_linhas)
                AllowUserToAddRows = false;
        }

        protected override void OnCellPainting(DataGridViewCellPaintingEventArgs e)
        {
            // Row -1 holds the column headers and column -1 the row headers. The top-left corner
            // matches neither and is painted normally.
            bool cabecalho = e.RowIndex == -1 && e.ColumnIndex >= 0;
            bool linha = e.ColumnIndex == -1 && e.RowIndex >= 0;
            if ((cabecalho || linha) && e.CellBounds.Width > 0 && e.CellBounds.Height > 0)
            {
                Color ini = cabecalho ? ColumnHeaderCor_Inicial : RowHeaderCor_Inicial;
                Color fim = cabecalho ? ColumnHeaderCor_Final : RowHeaderCor_Final;
                using (var brush = new LinearGradientBrush(e.CellBounds, ini, fim, LinearGradientMode.Vertical))
                    e.Graphics.FillRectangle(brush, e.CellBounds);
                // Paints every part except the background over the gradient, so text and borders
                // still show. Handled stops the default painting.
                e.Paint(e.CellBounds, DataGridViewPaintParts.All & ~DataGridViewPaintParts.Background);
                e.Handled = true;
                return;
            }
            base.OnCellPainting(e);
        }
    }
}
