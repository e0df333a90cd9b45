// Stand-in for the Crystal Reports runtime: CrystalDecisions.CrystalReports.Engine (ReportDocument, ReportClass,
// tables, parameters, subreports, print and export). No .rpt renderer exists: the document keeps a copy of the
// data and the parameter values it is handed; the viewer shows them, Export/ExportToDisk and PrintToPrinter
// write them as plain text (parameters, then each table as ';'-separated lines).
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing.Printing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using CrystalDecisions.ReportSource;
using CrystalDecisions.Shared;

namespace CrystalDecisions.CrystalReports.Engine
{
    public class ReportDocument : Component, IReportSource
    {
        private readonly Database _database = new Database();
        private readonly DataDefinition _dataDefinition = new DataDefinition();
        private readonly ReportDefinition _reportDefinition = new ReportDefinition();
        private readonly SubreportObjects _subreports;
        private readonly PrintOptions _printOptions = new PrintOptions();
        private ExportOptions _exportOptions = new ExportOptions();
        private string _nome;

        public ReportDocument()
        {
            _subreports = new SubreportObjects();
        }

        internal ReportDocument(string nomeSubrelatorio) : this()
        {
            _nome = nomeSubrelatorio;
        }

        /// <summary>The path given to Load, or the subreport's name.</summary>
        public string FileName { get; private set; } = "";

        public string Name
        {
            get
            {
                if (!string.IsNullOrEmpty(_nome)) return _nome;
                if (!string.IsNullOrEmpty(FileName)) return Path.GetFileName(FileName.Replace('\\', '/'));
                return GetType().Name;
            }
        }

        public Database Database { get { return _database; } }

        public DataDefinition DataDefinition { get { return _dataDefinition; } }

        public ReportDefinition ReportDefinition { get { return _reportDefinition; } }

        public SubreportObjects Subreports { get { return _subreports; } }

        public PrintOptions PrintOptions { get { return _printOptions; } }

        public ExportOptions ExportOptions { get { return _exportOptions; } }

        /// <summary>Loads a report file. It must exist; its layout is not read (no renderer).</summary>
        public virtual void Load(string filename)
        {
            if (string.IsNullOrEmpty(filename) || !File.Exists(filename))
                throw new LoadSaveReportException("Arquivo de relatório não encontrado: " + filename);
            FileName = filename;
        }

        /// <summary>Gives the report its data: a DataSet (one table per DataTable), a DataTable, a DataView,
        /// a data reader or an ADODB recordset. The rows are copied when this is called.</summary>
        public void SetDataSource(object dataSet)
        {
            var ds = dataSet as DataSet;
            if (ds != null)
            {
                foreach (DataTable t in ds.Tables)
                    _database.Tables[t.TableName].SetDataSource(t);
                return;
            }
            var tabela = FonteDeDados.ParaTabela(dataSet);
            string nome = !string.IsNullOrEmpty(tabela.TableName) ? tabela.TableName
                : (_database.Tables.Count > 0 ? _database.Tables[0].Name : "Tabela");
            _database.Tables[nome].SetDataSource(tabela);
        }

        /// <summary>Sets a parameter to one discrete value.</summary>
        public void SetParameterValue(string name, object val)
        {
            var valores = new ParameterValues();
            valores.Add(new ParameterDiscreteValue { Value = val });
            _dataDefinition.ParameterFields[name].ApplyCurrentValues(valores);
        }

        public ReportDocument OpenSubreport(string subreportName)
        {
            return _subreports[subreportName];
        }

        /// <summary>No printer device here: the plain-text rendering is written to a spool file in
        /// %TEMP%/CrystalDecisions-impressao, one per copy.</summary>
        public void PrintToPrinter(int nCopies, bool collated, int startPageN, int endPageN)
        {
            string pasta = Path.Combine(Path.GetTempPath(), "CrystalDecisions-impressao");
            Directory.CreateDirectory(pasta);
            // An empty PrinterName only gives the spool file a "padrao" label here, and nothing
            // goes to a device. Crystal sends the job to the default printer.
            string impressora = string.IsNullOrEmpty(_printOptions.PrinterName) ? "padrao" : _printOptions.PrinterName;
            foreach (char c in Path.GetInvalidFileNameChars()) impressora = impressora.Replace(c, '_');
            string texto = ParaTexto();
            // The collated flag and startPageN..endPageN are ignored here, so every file holds the
            // whole report, and nCopies of zero or less still writes one file. Crystal prints only
            // the requested page range, collated as asked.
            for (int i = 0; i < Math.Max(1, nCopies); i++)
            {
                string arquivo = Path.Combine(pasta, impressora + "_" + Name + "_" + DateTime.Now.ToString("yyyyMMddHHmmssfff") + "_" + i + ".txt");
                File.WriteAllText(arquivo, texto, Encoding.UTF8);
            }
        }

        /// <summary>Writes the report to the file named by ExportOptions (DiskFile destination) as plain text.</summary>
        public void Export()
        {
            var destino = _exportOptions.DestinationOptions as DiskFileDestinationOptions;
            if (_exportOptions.ExportDestinationType != ExportDestinationType.DiskFile || destino == null
                || string.IsNullOrEmpty(destino.DiskFileName))
                throw new InvalidOperationException("Exportação sem arquivo de destino.");
            File.WriteAllText(destino.DiskFileName, ParaTexto(), Encoding.UTF8);
        }

        public void ExportToDisk(ExportFormatType formatType, string fileName)
        {
            // The format is stored here, but Export never reads it, so the file is always plain
            // text. The Crystal runtime writes the file in the format asked for (PDF, Word, Excel
            // and so on).
            _exportOptions.ExportFormatType = formatType;
            _exportOptions.ExportDestinationType = ExportDestinationType.DiskFile;
            _exportOptions.DestinationOptions = new DiskFileDestinationOptions { DiskFileName = fileName };
            Export();
        }

        /// <summary>Unloads the report: its data and parameter values are dropped.</summary>
        public void Close()
        {
            _database.Tables.Limpar();
            _dataDefinition.ParameterFields.Limpar();
            _subreports.Limpar();
            FileName = "";
        }

        /// <summary>The plain-text rendering the viewer, the export and the print spool show.</summary>
        internal string ParaTexto()
        {
            var sb = new StringBuilder();
            Escrever(sb, "");
            return sb.ToString();
        }

        private void Escrever(StringBuilder sb, string prefixo)
        {
            sb.Append(prefixo).Append("Relatório: ").AppendLine(Name);
            sb.Append(prefixo).AppendLine("Parâmetros:");
            foreach (ParameterFieldDefinition p in _dataDefinition.ParameterFields)
                sb.Append(prefixo).Append("  ").Append(p.Name).Append(" = ").AppendLine(p.TextoValores());
            foreach (Table t in _database.Tables)
            {
                sb.Append(prefixo).Append("Tabela: ").AppendLine(t.Name);
                if (t.Dados == null) continue;
                sb.Append(prefixo).AppendLine(string.Join(";", t.Dados.Columns.Cast<DataColumn>().Select(c => Csv(c.ColumnName))));
                foreach (DataRow r in t.Dados.Rows)
                    sb.Append(prefixo).AppendLine(string.Join(";", r.ItemArray.Select(v => Csv(FonteDeDados.Texto(v)))));
            }
            foreach (ReportDocument s in _subreports)
            {
                sb.Append(prefixo).Append("Sub-relatório: ").AppendLine(s.Name);
                s.Escrever(sb, prefixo + "  ");
            }
        }

        private static string Csv(string s)
        {
            if (s.IndexOfAny(new[] { ';', '"', '\n', '\r' }) < 0) return s;
            return "\"" + s.Replace("\"", "\"\"") + "\"";
        }
    }

    /// <summary>Base of the typed report classes; the embedded layout they name is not read.</summary>
    public class ReportClass : ReportDocument
    {
        public virtual string ResourceName { get; set; }

        public virtual bool NewGenerator { get; set; }

        public virtual string FullResourceName { get; set; }
    }

    public class LoadSaveReportException : Exception
    {
        public LoadSaveReportException(string message) : base(message) { }
    }

    public class Database
    {
        private readonly Tables _tables = new Tables();

        public Tables Tables { get { return _tables; } }
    }

    /// <summary>The report's tables by name (case-insensitive) or position; a name not seen before is added.</summary>
    public class Tables : IEnumerable
    {
        private readonly List<Table> _lista = new List<Table>();

        public int Count { get { return _lista.Count; } }

        public Table this[int index] { get { return _lista[index]; } }

        public Table this[string tableName]
        {
            get
            {
                foreach (var t in _lista)
                    if (string.Equals(t.Name, tableName, StringComparison.OrdinalIgnoreCase)) return t;
                var nova = new Table(tableName);
                _lista.Add(nova);
                return nova;
            }
        }

        internal void Limpar() { _lista.Clear(); }

        public IEnumerator GetEnumerator() { return _lista.GetEnumerator(); }
    }

    public class Table
    {
        internal Table(string name) { Name = name; }

        public string Name { get; }

        internal DataTable Dados { get; private set; }

        public void SetDataSource(object val)
        {
            var t = FonteDeDados.ParaTabela(val);
            t.TableName = Name;
            Dados = t;
        }
    }

    public class DataDefinition
    {
        private readonly ParameterFieldDefinitions _parametros = new ParameterFieldDefinitions();

        public ParameterFieldDefinitions ParameterFields { get { return _parametros; } }
    }

    /// <summary>The report's parameters by name (case-insensitive) or position, in the order first named.</summary>
    public class ParameterFieldDefinitions : IEnumerable
    {
        private readonly List<ParameterFieldDefinition> _lista = new List<ParameterFieldDefinition>();

        public int Count { get { return _lista.Count; } }

        public ParameterFieldDefinition this[int index] { get { return _lista[index]; } }

        public ParameterFieldDefinition this[string fieldName]
        {
            get
            {
                foreach (var p in _lista)
                    if (string.Equals(p.Name, fieldName, StringComparison.OrdinalIgnoreCase)) return p;
                var novo = new ParameterFieldDefinition(fieldName);
                _lista.Add(novo);
                return novo;
            }
        }

        internal void Limpar() { _lista.Clear(); }

        public IEnumerator GetEnumerator() { return _lista.GetEnumerator(); }
    }

    public class ParameterFieldDefinition : IParameterField
    {
        private ParameterValues _atuais = new ParameterValues();

        internal ParameterFieldDefinition(string name) { Name = name; }

        public string Name { get; }

        public ParameterValues CurrentValues { get { return _atuais; } }

        /// <summary>Takes a copy of the values as they are now.</summary>
        public void ApplyCurrentValues(ParameterValues currentValues)
        {
            var copia = new ParameterValues();
            if (currentValues != null)
                foreach (ParameterValue v in currentValues)
                {
                    var d = v as ParameterDiscreteValue;
                    copia.Add(d != null ? new ParameterDiscreteValue { Value = d.Value } : v);
                }
            _atuais = copia;
        }

        internal string TextoValores()
        {
            return string.Join("; ", _atuais.Cast<ParameterValue>().Select(v =>
            {
                var d = v as ParameterDiscreteValue;
                return d != null ? FonteDeDados.Texto(d.Value) : Convert.ToString(v);
            }));
        }
    }

    public class ReportDefinition
    {
        private readonly Sections _sections = new Sections();

        public Sections Sections { get { return _sections; } }
    }

    /// <summary>Sections of the layout; with no layout read, a section is made when first asked for.</summary>
    public class Sections : IEnumerable
    {
        private readonly List<Section> _lista = new List<Section>();

        public int Count { get { return _lista.Count; } }

        public Section this[int index]
        {
            get
            {
                if (index < 0) throw new ArgumentOutOfRangeException(nameof(index));
                while (_lista.Count <= index) _lista.Add(new Section("Section" + (_lista.Count + 1)));
                return _lista[index];
            }
        }

        public IEnumerator GetEnumerator() { return _lista.GetEnumerator(); }
    }

    public class Section
    {
        internal Section(string name) { Name = name; }

        public string Name { get; }
    }

    /// <summary>Subreports by name (case-insensitive); a name not seen before is added.</summary>
    public class SubreportObjects : IEnumerable
    {
        private readonly List<ReportDocument> _lista = new List<ReportDocument>();

        public int Count { get { return _lista.Count; } }

        public ReportDocument this[string subreportName]
        {
            get
            {
                foreach (var r in _lista)
                    if (string.Equals(r.Name, subreportName, StringComparison.OrdinalIgnoreCase)) return r;
                var novo = new ReportDocument(subreportName);
                _lista.Add(novo);
                return novo;
            }
        }

        internal void Limpar() { _lista.Clear(); }

        public IEnumerator GetEnumerator() { return _lista.GetEnumerator(); }
    }

    public class PrintOptions
    {
        public string PrinterName { get; set; } = "";

        public PageMargins PageMargins { get; private set; }

        public PrinterSettings PrinterSettings { get; private set; }

        public PageSettings PageSettings { get; private set; }

        public void ApplyPageMargins(PageMargins margins)
        {
            // The margins are only stored here and nothing reads them back, whereas Crystal
            // applies them to the report's page layout.
            PageMargins = margins;
        }

        public void CopyFrom(PrinterSettings printer, PageSettings page)
        {
            // The settings are only stored here and nothing reads them back, whereas Crystal
            // copies them into the report's printer and page setup.
            PrinterSettings = printer;
            PageSettings = page;
        }
    }

    /// <summary>Turns what SetDataSource is handed into a DataTable copy.</summary>
    internal static class FonteDeDados
    {
        public static DataTable ParaTabela(object fonte)
        {
            if (fonte == null) throw new ArgumentNullException(nameof(fonte));
            var dt = fonte as DataTable;
            if (dt != null) return dt.Copy();
            var dv = fonte as DataView;
            if (dv != null) return dv.ToTable();
            var ds = fonte as DataSet;
            if (ds != null)
            {
                if (ds.Tables.Count == 0) return new DataTable();
                return ds.Tables[0].Copy();
            }
            var leitor = fonte as IDataReader;
            if (leitor != null)
            {
                var t = new DataTable();
                t.Load(leitor);
                return t;
            }
            if (PareceRecordset(fonte)) return DeRecordset(fonte);
            throw new ArgumentException("Fonte de dados não suportada: " + fonte.GetType().FullName);
        }

        private static bool PareceRecordset(object o)
        {
            var t = o.GetType();
            return t.GetProperty("Fields") != null && t.GetProperty("EOF") != null && t.GetMethod("MoveNext", Type.EmptyTypes) != null;
        }

        /// <summary>Reads an ADODB recordset (read through reflection) from its first row to the end.</summary>
        private static DataTable DeRecordset(object rs)
        {
            var tipo = rs.GetType();
            var t = new DataTable();
            int estado = Convert.ToInt32(tipo.GetProperty("State")?.GetValue(rs, null) ?? 1);
            if (estado == 0) return t;
            object campos = tipo.GetProperty("Fields").GetValue(rs, null);
            var tipoCampos = campos.GetType();
            int n = Convert.ToInt32(tipoCampos.GetProperty("Count").GetValue(campos, null));
            var item = tipoCampos.GetProperties().First(p => p.GetIndexParameters().Length == 1);
            var nomes = new string[n];
            for (int i = 0; i < n; i++)
            {
                object campo = item.GetValue(campos, new object[] { i });
                nomes[i] = Convert.ToString(campo.GetType().GetProperty("Name").GetValue(campo, null));
            }
            var linhas = new List<object[]>();
            var eof = tipo.GetProperty("EOF");
            var moveFirst = tipo.GetMethod("MoveFirst", Type.EmptyTypes);
            var moveNext = tipo.GetMethod("MoveNext", Type.EmptyTypes);
            if (!(bool)eof.GetValue(rs, null) || Convert.ToInt32(tipo.GetProperty("RecordCount")?.GetValue(rs, null) ?? 0) > 0)
                moveFirst?.Invoke(rs, null);
            while (!(bool)eof.GetValue(rs, null))
            {
                var valores = new object[n];
                for (int i = 0; i < n; i++)
                {
                    object campo = item.GetValue(campos, new object[] { i });
                    valores[i] = campo.GetType().GetProperty("Value").GetValue(campo, null) ?? DBNull.Value;
                }
                linhas.Add(valores);
                moveNext.Invoke(rs, null);
            }
            if (linhas.Count > 0) moveFirst?.Invoke(rs, null);
            for (int i = 0; i < n; i++)
            {
                Type comum = null;
                foreach (var l in linhas)
                {
                    if (l[i] is DBNull) continue;
                    var ti = l[i].GetType();
                    if (comum == null) comum = ti;
                    else if (comum != ti) { comum = typeof(object); break; }
                }
                string nome = nomes[i];
                int k = 1;
                while (t.Columns.Contains(nome)) nome = nomes[i] + "_" + (++k);
                t.Columns.Add(nome, comum ?? typeof(string));
            }
            foreach (var l in linhas) t.Rows.Add(l);
            return t;
        }

        public static string Texto(object v)
        {
            if (v == null || v is DBNull) return "";
            if (v is byte[]) return Convert.ToBase64String((byte[])v);
            var f = v as IFormattable;
            return f != null ? f.ToString(null, CultureInfo.CurrentCulture) : v.ToString();
        }
    }
}
