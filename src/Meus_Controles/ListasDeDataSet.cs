// Meus_Controles.ListasDeDataSet: differences of Mono's data binding that the base forms undo before
// their controls bind, so that the designers' bindings give what they give on .NET:
// - a list control whose DisplayMember is "table.column" over a DataSet lists the DataSet's tables instead
//   of that table's rows, and once bound to that table it keeps no item selected when rows arrive;
// - a BindingSource given a DataSet still in BeginInit (a designer-made DataSet, whose tables are added at
//   EndInit) drops its DataMember; it gets back the table that holds the columns bound to it, and a grid
//   bound to it binds its columns again: a grid binds its columns only when its DataSource is set, so
//   its columns would stay unbound (blank cells, ticks kept in the cell only);
// - a grid's combo-box column whose DisplayMember is "table.column" over a DataSet looks up nothing (it
//   shows the raw value, and the DataSet's DataViewManager in its list); it is bound to that table;
// - BindingSource.AddNew over a DataView leaves Position where it was, so Current is not the new row
//   that the screen then fills; the base forms move Position to the row that AddNew added.
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;

namespace Meus_Controles
{
    internal static class ListasDeDataSet
    {
        public static void AjustaForm(Form form)
        {
            var todas = form.GetType().GetFields(BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic)
                .Where(f => typeof(BindingSource).IsAssignableFrom(f.FieldType))
                .Select(f => f.GetValue(form) as BindingSource)
                .Where(b => b != null)
                .ToList();
            foreach (var b in todas) { b.ListChanged -= VaiParaLinhaNova; b.ListChanged += VaiParaLinhaNova; }
            var fontes = todas.Where(b => b.DataSource is DataSet && string.IsNullOrEmpty(b.DataMember)).ToList();
            if (fontes.Count > 0)
            {
                var colunas = new Dictionary<BindingSource, List<string>>();
                foreach (var b in fontes) colunas[b] = new List<string>();
                ColunasLigadas(form, colunas);
                foreach (var b in fontes)
                {
                    var ds = (DataSet)b.DataSource;
                    DataTable tabela = ds.Tables.Cast<DataTable>()
                        .FirstOrDefault(t => colunas[b].Count > 0 && colunas[b].All(c => t.Columns.Contains(c)));
                    if (tabela == null && ds.Tables.Count == 1) tabela = ds.Tables[0];
                    if (tabela == null) continue;
                    b.DataMember = tabela.TableName;
                    foreach (var grade in Grades(form).Where(g => g.DataSource == b))
                    {
                        grade.DataSource = null;
                        grade.DataSource = b;
                    }
                }
            }
            Ajusta(form);
        }

        private static void VaiParaLinhaNova(object sender, ListChangedEventArgs e)
        {
            var b = (BindingSource)sender;
            if (e.ListChangedType != ListChangedType.ItemAdded || e.NewIndex < 0 || e.NewIndex >= b.Count) return;
            var linha = b[e.NewIndex] as DataRowView;
            if (linha != null && linha.IsNew && b.Position != e.NewIndex) b.Position = e.NewIndex;
        }

        private static void ColunasLigadas(Control pai, Dictionary<BindingSource, List<string>> colunas)
        {
            foreach (Control c in pai.Controls)
            {
                foreach (Binding b in c.DataBindings)
                {
                    var fonte = b.DataSource as BindingSource;
                    if (fonte != null && colunas.ContainsKey(fonte)) colunas[fonte].Add(b.BindingMemberInfo.BindingField);
                }
                var grade = c as DataGridView;
                var fonteGrade = grade != null ? grade.DataSource as BindingSource : null;
                if (fonteGrade != null && colunas.ContainsKey(fonteGrade))
                    colunas[fonteGrade].AddRange(grade.Columns.Cast<DataGridViewColumn>()
                        .Where(col => !string.IsNullOrEmpty(col.DataPropertyName)).Select(col => col.DataPropertyName));
                if (c.HasChildren) ColunasLigadas(c, colunas);
            }
        }

        private static IEnumerable<DataGridView> Grades(Control pai)
        {
            foreach (Control c in pai.Controls)
            {
                if (c is DataGridView) yield return (DataGridView)c;
                foreach (var g in Grades(c)) yield return g;
            }
        }

        private static void Ajusta(Control pai)
        {
            foreach (Control c in pai.Controls)
            {
                var grade = c as DataGridView;
                if (grade != null)
                    foreach (var coluna in grade.Columns.OfType<DataGridViewComboBoxColumn>())
                    {
                        var dsColuna = coluna.DataSource as DataSet;
                        string exibeColuna = coluna.DisplayMember ?? "", valorColuna = coluna.ValueMember ?? "";
                        int p = exibeColuna.LastIndexOf('.');
                        if (dsColuna == null || p < 0 || !dsColuna.Tables.Contains(exibeColuna.Substring(0, p))) continue;
                        string nomeTabela = exibeColuna.Substring(0, p);
                        coluna.DataSource = dsColuna.Tables[nomeTabela];
                        coluna.DisplayMember = exibeColuna.Substring(p + 1);
                        coluna.ValueMember = valorColuna.StartsWith(nomeTabela + ".") ? valorColuna.Substring(p + 1) : valorColuna;
                    }
                var lista = c as ListControl;
                var ds = lista != null ? lista.DataSource as DataSet : null;
                if (ds != null && lista.DisplayMember.Contains("."))
                {
                    int ponto = lista.DisplayMember.LastIndexOf('.');
                    string tabela = lista.DisplayMember.Substring(0, ponto);
                    if (ds.Tables.Contains(tabela))
                    {
                        string exibe = lista.DisplayMember.Substring(ponto + 1);
                        string valor = lista.ValueMember.StartsWith(tabela + ".") ? lista.ValueMember.Substring(tabela.Length + 1) : lista.ValueMember;
                        lista.DataSource = ds.Tables[tabela];
                        lista.DisplayMember = exibe;
                        lista.ValueMember = valor;
                        DataView vista = ds.Tables[tabela].DefaultView;
                        vista.ListChanged += (s, e) => { if (lista.SelectedIndex < 0 && vista.Count > 0) lista.SelectedIndex = 0; };
                    }
                }
                if (c.HasChildren) Ajusta(c);
            }
        }
    }
}
