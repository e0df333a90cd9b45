// Stand-in for the GemBox.Spreadsheet library: workbook, worksheets, cells and ranges.
// The workbook is kept in memory; LoadXlsx/LoadXls read it and SaveXlsx writes it through NPOI.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using NPOI.SS.Util;
using NPOI.XSSF.UserModel;

namespace GemBox.Spreadsheet
{
    public sealed class ExcelFile
    {
        private readonly ExcelWorksheetCollection _planilhas;

        public ExcelFile()
        {
            SpreadsheetInfo.ExigirLicenca();
            _planilhas = new ExcelWorksheetCollection(this);
        }

        public ExcelWorksheetCollection Worksheets { get { return _planilhas; } }

        public string DefaultFontName { get; set; } = "Arial";

        /// <summary>Default font size in twentieths of a point.</summary>
        public int DefaultFontSize { get; set; } = 200;

        /// <summary>
        /// options is ignored in this stub, whereas GemBox uses it when it reads the file.
        /// </summary>
        public void LoadXlsx(string fileName, XlsxOptions options)
        {
            SpreadsheetInfo.ExigirLicenca();
            using (var fs = new FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                Carregar(new XSSFWorkbook(fs));
        }

        public void LoadXls(string fileName)
        {
            SpreadsheetInfo.ExigirLicenca();
            using (var fs = new FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                Carregar(new HSSFWorkbook(fs));
        }

        public void SaveXlsx(string fileName)
        {
            SpreadsheetInfo.ExigirLicenca();
            var wb = new XSSFWorkbook();
            var fontePadrao = wb.GetFontAt(0);
            fontePadrao.FontName = DefaultFontName;
            fontePadrao.FontHeight = DefaultFontSize;
            var estilos = new Dictionary<string, ICellStyle>();
            var formatos = wb.CreateDataFormat();
            foreach (ExcelWorksheet ws in _planilhas)
            {
                var sh = wb.CreateSheet(ws.Name);
                foreach (var par in ws.Celulas)
                {
                    if (par.Value.Value == null && par.Value.Dados.Padrao) continue;
                    var row = sh.GetRow(par.Key.Linha) ?? sh.CreateRow(par.Key.Linha);
                    var cell = row.CreateCell(par.Key.Coluna);
                    var dados = par.Value.Dados;
                    object v = par.Value.Value;
                    string formato = dados.FormatoNumero;
                    if (v is DateTime && string.IsNullOrEmpty(formato))
                        formato = ((DateTime)v).TimeOfDay == TimeSpan.Zero ? "dd/mm/yyyy" : "dd/mm/yyyy hh:mm";
                    GravarValor(cell, v);
                    if (!dados.Padrao || formato != dados.FormatoNumero)
                    {
                        string chave = dados.Chave() + "#" + formato;
                        ICellStyle estilo;
                        if (!estilos.TryGetValue(chave, out estilo))
                        {
                            estilo = CriarEstilo(wb, formatos, dados, formato);
                            estilos.Add(chave, estilo);
                        }
                        cell.CellStyle = estilo;
                    }
                }
                foreach (var m in ws.Mescladas)
                    sh.AddMergedRegion(new CellRangeAddress(m.Linha1, m.Linha2, m.Coluna1, m.Coluna2));
                foreach (var c in ws.Larguras)
                    sh.SetColumnWidth(c.Key, c.Value);
            }
            if (wb.NumberOfSheets == 0) wb.CreateSheet("Sheet1");
            using (var fs = new FileStream(fileName, FileMode.Create, FileAccess.Write))
                wb.Write(fs, false);
        }

        private ICellStyle CriarEstilo(XSSFWorkbook wb, IDataFormat formatos, DadosEstilo d, string formato)
        {
            var st = (XSSFCellStyle)wb.CreateCellStyle();
            if (d.TamanhoFonte != null || d.Italico || d.PesoFonte != ExcelFont.NormalWeight)
            {
                var f = wb.CreateFont();
                f.FontName = DefaultFontName;
                f.FontHeight = d.TamanhoFonte ?? DefaultFontSize;
                f.IsItalic = d.Italico;
                f.IsBold = d.PesoFonte >= ExcelFont.BoldWeight;
                st.SetFont(f);
            }
            if (d.Preenchimento.HasValue)
            {
                st.SetFillForegroundColor(Cor(d.Preenchimento.Value));
                st.FillPattern = NPOI.SS.UserModel.FillPattern.SolidForeground;
            }
            st.Alignment = Alinhamento(d.Alinhamento);
            if (!string.IsNullOrEmpty(formato))
                st.DataFormat = formatos.GetFormat(formato);
            foreach (var b in d.Bordas)
            {
                var tipo = Borda(b.Value.Value);
                var cor = Cor(b.Value.Key);
                switch (b.Key)
                {
                    case MultipleBorders.Top: st.BorderTop = tipo; st.SetTopBorderColor(cor); break;
                    case MultipleBorders.Bottom: st.BorderBottom = tipo; st.SetBottomBorderColor(cor); break;
                    case MultipleBorders.Left: st.BorderLeft = tipo; st.SetLeftBorderColor(cor); break;
                    case MultipleBorders.Right: st.BorderRight = tipo; st.SetRightBorderColor(cor); break;
                }
            }
            return st;
        }

        private static XSSFColor Cor(Color c)
        {
            return new XSSFColor(new byte[] { c.R, c.G, c.B });
        }

        private static BorderStyle Borda(LineStyle l)
        {
            switch (l)
            {
                case LineStyle.Thin: return BorderStyle.Thin;
                case LineStyle.Medium: return BorderStyle.Medium;
                case LineStyle.Dashed: return BorderStyle.Dashed;
                case LineStyle.Dotted: return BorderStyle.Dotted;
                case LineStyle.Thick: return BorderStyle.Thick;
                case LineStyle.Double: return BorderStyle.Double;
                case LineStyle.Hair: return BorderStyle.Hair;
                default: return BorderStyle.None;
            }
        }

        private static HorizontalAlignment Alinhamento(HorizontalAlignmentStyle a)
        {
            switch (a)
            {
                case HorizontalAlignmentStyle.Left: return HorizontalAlignment.Left;
                case HorizontalAlignmentStyle.Center: return HorizontalAlignment.Center;
                case HorizontalAlignmentStyle.Right: return HorizontalAlignment.Right;
                case HorizontalAlignmentStyle.Fill: return HorizontalAlignment.Fill;
                case HorizontalAlignmentStyle.Justify: return HorizontalAlignment.Justify;
                case HorizontalAlignmentStyle.CenterAcross: return HorizontalAlignment.CenterSelection;
                case HorizontalAlignmentStyle.Distributed: return HorizontalAlignment.Distributed;
                default: return HorizontalAlignment.General;
            }
        }

        private static void GravarValor(ICell cell, object v)
        {
            if (v == null || v is DBNull) return;
            if (v is string) { cell.SetCellValue((string)v); return; }
            if (v is bool) { cell.SetCellValue((bool)v); return; }
            if (v is DateTime) { cell.SetCellValue((DateTime)v); return; }
            if (v is byte || v is sbyte || v is short || v is ushort || v is int || v is uint || v is long || v is ulong
                || v is float || v is double || v is decimal)
            {
                cell.SetCellValue(Convert.ToDouble(v));
                return;
            }
            cell.SetCellValue(Convert.ToString(v));
        }

        /// <summary>
        /// Only cell values and merged regions are read in this stub, whereas GemBox also loads
        /// cell formatting and column widths; so here every loaded cell keeps the default style and
        /// every column reports the default width.
        /// </summary>
        private void Carregar(IWorkbook wb)
        {
            _planilhas.Limpar();
            for (int i = 0; i < wb.NumberOfSheets; i++)
            {
                var sh = wb.GetSheetAt(i);
                var ws = _planilhas.Add(sh.SheetName);
                int ultima = -1;
                var linhas = sh.GetRowEnumerator();
                while (linhas.MoveNext())
                {
                    var row = (IRow)linhas.Current;
                    if (row.RowNum > ultima) ultima = row.RowNum;
                    foreach (var cell in row.Cells)
                    {
                        object v = LerValor(cell, cell.CellType);
                        if (v != null) ws.Celula(cell.RowIndex, cell.ColumnIndex).Value = v;
                    }
                }
                ws.LinhasLidas = ultima + 1;
                for (int r = 0; r < sh.NumMergedRegions; r++)
                {
                    var m = sh.GetMergedRegion(r);
                    ws.Mescladas.Add(new Intervalo(m.FirstRow, m.FirstColumn, m.LastRow, m.LastColumn));
                }
            }
        }

        private static object LerValor(ICell cell, CellType tipo)
        {
            switch (tipo)
            {
                case CellType.String:
                    return cell.StringCellValue;
                case CellType.Boolean:
                    return cell.BooleanCellValue;
                case CellType.Numeric:
                    if (DateUtil.IsCellDateFormatted(cell))
                        return DateUtil.GetJavaDate(cell.NumericCellValue);
                    return cell.NumericCellValue;
                case CellType.Formula:
                    // Only the cached result of a formula is kept in this stub, unlike GemBox,
                    // which also keeps the formula itself.
                    return LerValor(cell, cell.CachedFormulaResultType);
                default:
                    return null;
            }
        }
    }

    internal struct Posicao : IEquatable<Posicao>
    {
        public readonly int Linha;
        public readonly int Coluna;

        public Posicao(int linha, int coluna) { Linha = linha; Coluna = coluna; }

        public bool Equals(Posicao o) { return o.Linha == Linha && o.Coluna == Coluna; }
        public override bool Equals(object obj) { return obj is Posicao && Equals((Posicao)obj); }
        public override int GetHashCode() { return Linha * 16411 + Coluna; }
    }

    internal sealed class Intervalo
    {
        public readonly int Linha1, Coluna1, Linha2, Coluna2;

        public Intervalo(int l1, int c1, int l2, int c2)
        {
            Linha1 = Math.Min(l1, l2); Linha2 = Math.Max(l1, l2);
            Coluna1 = Math.Min(c1, c2); Coluna2 = Math.Max(c1, c2);
        }

        public bool Igual(Intervalo o)
        {
            return o.Linha1 == Linha1 && o.Linha2 == Linha2 && o.Coluna1 == Coluna1 && o.Coluna2 == Coluna2;
        }
    }

    public sealed class ExcelWorksheetCollection : IEnumerable
    {
        private readonly ExcelFile _arquivo;
        private readonly List<ExcelWorksheet> _lista = new List<ExcelWorksheet>();

        internal ExcelWorksheetCollection(ExcelFile arquivo)
        {
            _arquivo = arquivo;
        }

        public int Count { get { return _lista.Count; } }

        public ExcelWorksheet this[int index]
        {
            get
            {
                if (index < 0 || index >= _lista.Count)
                    throw new ArgumentOutOfRangeException(nameof(index), "Planilha inexistente: " + index);
                return _lista[index];
            }
        }

        public ExcelWorksheet this[string name]
        {
            get
            {
                foreach (var ws in _lista)
                    if (string.Equals(ws.Name, name, StringComparison.OrdinalIgnoreCase)) return ws;
                throw new ArgumentException("Planilha inexistente: " + name, nameof(name));
            }
        }

        public ExcelWorksheet Add(string name)
        {
            if (string.IsNullOrEmpty(name) || name.Length > 31)
                throw new ArgumentException("O nome da planilha deve ter de 1 a 31 caracteres.", nameof(name));
            foreach (var ws in _lista)
                if (string.Equals(ws.Name, name, StringComparison.OrdinalIgnoreCase))
                    throw new ArgumentException("Já existe uma planilha com o nome " + name, nameof(name));
            var nova = new ExcelWorksheet(name);
            _lista.Add(nova);
            return nova;
        }

        internal void Limpar() { _lista.Clear(); }

        public IEnumerator GetEnumerator() { return _lista.GetEnumerator(); }
    }

    public sealed class ExcelWorksheet
    {
        internal readonly Dictionary<Posicao, ExcelCell> Celulas = new Dictionary<Posicao, ExcelCell>();
        internal readonly List<Intervalo> Mescladas = new List<Intervalo>();
        internal readonly SortedDictionary<int, int> Larguras = new SortedDictionary<int, int>();
        internal int LinhasLidas;

        internal ExcelWorksheet(string name)
        {
            Name = name;
            Cells = new CellRange(this, 0, 0, 1048575, 16383);
            Rows = new ExcelRowCollection(this);
            Columns = new ExcelColumnCollection(this);
        }

        public string Name { get; }

        public CellRange Cells { get; }

        public ExcelRowCollection Rows { get; }

        public ExcelColumnCollection Columns { get; }

        internal ExcelCell Celula(int linha, int coluna)
        {
            var p = new Posicao(linha, coluna);
            ExcelCell c;
            if (!Celulas.TryGetValue(p, out c))
            {
                c = new ExcelCell();
                Celulas.Add(p, c);
            }
            return c;
        }
    }

    public sealed class ExcelRowCollection
    {
        private readonly ExcelWorksheet _ws;

        internal ExcelRowCollection(ExcelWorksheet ws) { _ws = ws; }

        /// <summary>Number of rows up to the last one in use.</summary>
        public int Count
        {
            get
            {
                int n = _ws.LinhasLidas;
                foreach (var par in _ws.Celulas)
                    if (par.Key.Linha + 1 > n && (par.Value.Value != null || !par.Value.Dados.Padrao)) n = par.Key.Linha + 1;
                return n;
            }
        }
    }

    public sealed class ExcelColumnCollection
    {
        private readonly ExcelWorksheet _ws;

        internal ExcelColumnCollection(ExcelWorksheet ws) { _ws = ws; }

        public ExcelColumn this[int index]
        {
            get { return new ExcelColumn(_ws, index); }
        }
    }

    public sealed class ExcelColumn
    {
        private readonly ExcelWorksheet _ws;
        private readonly int _indice;

        internal ExcelColumn(ExcelWorksheet ws, int indice) { _ws = ws; _indice = indice; }

        /// <summary>Width in 1/256 of a character.</summary>
        public int Width
        {
            get { int w; return _ws.Larguras.TryGetValue(_indice, out w) ? w : 2340; }
            set { _ws.Larguras[_indice] = value; }
        }
    }

    public sealed class ExcelCell
    {
        internal readonly DadosEstilo Dados = new DadosEstilo();

        internal ExcelCell() { }

        /// <summary>String, Double, DateTime, Boolean or Nothing for an empty cell.</summary>
        public object Value { get; set; }

        public CellStyle Style { get { return new CellStyle(new[] { Dados }); } }
    }

    public sealed class CellRange
    {
        private readonly ExcelWorksheet _ws;
        private readonly Intervalo _area;

        internal CellRange(ExcelWorksheet ws, int l1, int c1, int l2, int c2)
        {
            _ws = ws;
            _area = new Intervalo(l1, c1, l2, c2);
        }

        public ExcelCell this[string name]
        {
            get
            {
                int l, c;
                Endereco(name, out l, out c);
                return this[l - _area.Linha1, c - _area.Coluna1];
            }
        }

        /// <summary>A cell by row and column, both 0-based and relative to the range.</summary>
        public ExcelCell this[int row, int column]
        {
            get { return _ws.Celula(_area.Linha1 + row, _area.Coluna1 + column); }
        }

        public CellRange GetSubrange(string firstCell, string lastCell)
        {
            int l1, c1, l2, c2;
            Endereco(firstCell, out l1, out c1);
            Endereco(lastCell, out l2, out c2);
            return new CellRange(_ws, l1, c1, l2, c2);
        }

        public bool Merged
        {
            get
            {
                foreach (var m in _ws.Mescladas) if (m.Igual(_area)) return true;
                return false;
            }
            set
            {
                _ws.Mescladas.RemoveAll(m => m.Igual(_area));
                if (value) _ws.Mescladas.Add(_area);
            }
        }

        public CellStyle Style
        {
            get
            {
                var alvos = new List<DadosEstilo>();
                foreach (var c in TodasCelulas()) alvos.Add(c.Dados);
                return new CellStyle(alvos);
            }
        }

        /// <summary>Sets the named borders of every cell in the range.</summary>
        public void SetBorders(MultipleBorders multipleBorders, Color lineColor, LineStyle lineStyle)
        {
            foreach (var c in TodasCelulas())
                foreach (var b in new[] { MultipleBorders.Top, MultipleBorders.Bottom, MultipleBorders.Left, MultipleBorders.Right })
                    if ((multipleBorders & b) != 0)
                    {
                        if (lineStyle == LineStyle.None) c.Dados.Bordas.Remove(b);
                        else c.Dados.Bordas[b] = new KeyValuePair<Color, LineStyle>(lineColor, lineStyle);
                    }
        }

        private IEnumerable<ExcelCell> TodasCelulas()
        {
            long total = (long)(_area.Linha2 - _area.Linha1 + 1) * (_area.Coluna2 - _area.Coluna1 + 1);
            if (total > 1000000)
                throw new InvalidOperationException("Intervalo grande demais para estilizar célula a célula.");
            for (int l = _area.Linha1; l <= _area.Linha2; l++)
                for (int c = _area.Coluna1; c <= _area.Coluna2; c++)
                    yield return _ws.Celula(l, c);
        }

        /// <summary>"B12" -> row 11, column 1 (0-based).</summary>
        internal static void Endereco(string nome, out int linha, out int coluna)
        {
            string s = (nome ?? "").Trim().Replace("$", "").ToUpperInvariant();
            int i = 0;
            coluna = 0;
            while (i < s.Length && s[i] >= 'A' && s[i] <= 'Z')
            {
                coluna = coluna * 26 + (s[i] - 'A' + 1);
                i++;
            }
            int numero;
            if (i == 0 || i == s.Length || !int.TryParse(s.Substring(i), out numero) || numero < 1)
                throw new ArgumentException("Endereço de célula inválido: " + nome, nameof(nome));
            linha = numero - 1;
            coluna -= 1;
        }
    }
}
