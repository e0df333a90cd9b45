// Stand-in for the Excel COM interop assembly (Microsoft.Office.Interop.Excel). There is no COM and no Excel here:
// Application opens the workbook file itself through NPOI (xlsx or xls) and the cells are read from it.
// Application, the workbook and the worksheet are COM objects to the runtime, as Excel's are, so that the program's
// Marshal.ReleaseComObject calls on them work (see ObjetoCom).
using System;
using System.Collections.Generic;
using System.IO;
using System.Runtime.InteropServices;
using NPOI.SS.UserModel;

namespace Microsoft.Office.Interop.Excel
{
    /// <summary>Base of the objects the program hands to Marshal.ReleaseComObject. A class derived from a [ComImport]
    /// class is a COM object to the runtime (Mono: a runtime-callable wrapper; Marshal.IsComObject is true and
    /// ReleaseComObject counts its references down), while its own members run as written. The IUnknown under it
    /// comes from IUnknownExcel, which each derived class hands to ExtensibleClassFactory in its static constructor,
    /// instead of from CoCreateInstance, which this machine lacks. Mono warns once per derived class (on standard
    /// output) that it can't resolve this class's constructor as an internal call, then builds the object its COM way.</summary>
    [ComImport, Guid("be28f451-567f-4ed7-be92-d20f07b6f9b2")]
    public class ObjetoCom
    {
    }

    /// <summary>The unmanaged IUnknown (vtable and reference count) under each COM object of this file.</summary>
    internal static class IUnknownExcel
    {
        private delegate int QueryInterfaceFn(IntPtr self, ref Guid iid, out IntPtr objeto);
        private delegate int AddRefReleaseFn(IntPtr self);

        private static readonly Guid IID_IUnknown = new Guid("00000000-0000-0000-C000-000000000046");
        private static readonly QueryInterfaceFn _queryInterface = QueryInterface;
        private static readonly AddRefReleaseFn _addRef = AddRef;
        private static readonly AddRefReleaseFn _release = Release;
        private static readonly IntPtr _vtable = CriarVtable();
        private static readonly object _trava = new object();

        private static IntPtr CriarVtable()
        {
            IntPtr vtable = Marshal.AllocHGlobal(3 * IntPtr.Size);
            Marshal.WriteIntPtr(vtable, 0, Marshal.GetFunctionPointerForDelegate(_queryInterface));
            Marshal.WriteIntPtr(vtable, IntPtr.Size, Marshal.GetFunctionPointerForDelegate(_addRef));
            Marshal.WriteIntPtr(vtable, 2 * IntPtr.Size, Marshal.GetFunctionPointerForDelegate(_release));
            return vtable;
        }

        /// <summary>A new IUnknown with one reference (ObjectCreationDelegate). Its few bytes are not freed when the count
        /// reaches 0: the runtime keeps its wrappers by IUnknown address, and may release one more time at finalization.</summary>
        internal static IntPtr Criar(IntPtr aggregator)
        {
            IntPtr objeto = Marshal.AllocHGlobal(2 * IntPtr.Size);
            Marshal.WriteIntPtr(objeto, _vtable);
            Marshal.WriteIntPtr(objeto, IntPtr.Size, (IntPtr)1);
            return objeto;
        }

        private static int QueryInterface(IntPtr self, ref Guid iid, out IntPtr objeto)
        {
            if (iid != IID_IUnknown)
            {
                objeto = IntPtr.Zero;
                return unchecked((int)0x80004002); // E_NOINTERFACE
            }
            AddRef(self);
            objeto = self;
            return 0;
        }

        private static int AddRef(IntPtr self)
        {
            lock (_trava)
            {
                int n = (int)Marshal.ReadIntPtr(self, IntPtr.Size) + 1;
                Marshal.WriteIntPtr(self, IntPtr.Size, (IntPtr)n);
                return n;
            }
        }

        private static int Release(IntPtr self)
        {
            lock (_trava)
            {
                int n = (int)Marshal.ReadIntPtr(self, IntPtr.Size) - 1;
                Marshal.WriteIntPtr(self, IntPtr.Size, (IntPtr)n);
                return n;
            }
        }
    }

    [ProgId("Excel.Application")]
    public class Application : ObjetoCom
    {
        static Application() { ExtensibleClassFactory.RegisterObjectCreationCallback(IUnknownExcel.Criar); }

        private readonly Workbooks _workbooks = new Workbooks();

        public Workbooks Workbooks { get { return _workbooks; } }

        /// <summary>Closes every workbook still open.</summary>
        public void Quit()
        {
            _workbooks.FecharTodas();
        }
    }

    public class Workbooks
    {
        private readonly List<WorkbookClass> _abertas = new List<WorkbookClass>();

        public int Count { get { return _abertas.Count; } }

        /// <summary>Opens a workbook file (xlsx or xls); the other arguments have no meaning here.</summary>
        public Workbook Open(string Filename, object UpdateLinks = null, object ReadOnly = null, object Format = null,
            object Password = null, object WriteResPassword = null, object IgnoreReadOnlyRecommended = null,
            object Origin = null, object Delimiter = null, object Editable = null, object Notify = null,
            object Converter = null, object AddToMru = null, object Local = null, object CorruptLoad = null)
        {
            IWorkbook wb;
            using (var fs = new FileStream(Filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                wb = WorkbookFactory.Create(fs);
            var pasta = new WorkbookClass(this, Path.GetFullPath(Filename), wb);
            _abertas.Add(pasta);
            return pasta;
        }

        internal void Remover(WorkbookClass pasta)
        {
            _abertas.Remove(pasta);
        }

        internal void FecharTodas()
        {
            foreach (var p in _abertas.ToArray()) p.Close(false, Type.Missing, Type.Missing);
        }
    }

    public interface _Workbook
    {
        string FullName { get; }
        object ActiveSheet { get; }
        Sheets Worksheets { get; }
        void Close(object SaveChanges, object Filename, object RouteWorkbook);
    }

    public interface Workbook : _Workbook
    {
    }

    public class WorkbookClass : ObjetoCom, Workbook
    {
        static WorkbookClass() { ExtensibleClassFactory.RegisterObjectCreationCallback(IUnknownExcel.Criar); }

        private readonly Workbooks _dona;
        private IWorkbook _wb;
        private readonly Sheets _planilhas;

        internal WorkbookClass(Workbooks dona, string caminho, IWorkbook wb)
        {
            _dona = dona;
            _wb = wb;
            FullName = caminho;
            _planilhas = new Sheets(this);
        }

        public string FullName { get; }

        internal IWorkbook Pasta
        {
            get
            {
                if (_wb == null) throw new InvalidOperationException("A pasta de trabalho foi fechada.");
                return _wb;
            }
        }

        public object ActiveSheet
        {
            get { return new WorksheetClass(this, Pasta.GetSheetAt(Pasta.ActiveSheetIndex)); }
        }

        public Sheets Worksheets { get { return _planilhas; } }

        /// <summary>Closes the workbook; nothing is written back (the stand-in changes no cell).</summary>
        public void Close(object SaveChanges, object Filename, object RouteWorkbook)
        {
            if (_wb == null) return;
            _wb.Close();
            _wb = null;
            _dona.Remover(this);
        }
    }

    public class Sheets
    {
        private readonly WorkbookClass _pasta;

        internal Sheets(WorkbookClass pasta) { _pasta = pasta; }

        public int Count { get { return _pasta.Pasta.NumberOfSheets; } }

        /// <summary>A sheet by name or by 1-based position.</summary>
        public Worksheet this[object Index]
        {
            get
            {
                var wb = _pasta.Pasta;
                ISheet sh;
                if (Index is string)
                {
                    sh = null;
                    for (int i = 0; i < wb.NumberOfSheets; i++)
                        if (string.Equals(wb.GetSheetName(i), (string)Index, StringComparison.OrdinalIgnoreCase))
                            sh = wb.GetSheetAt(i);
                    if (sh == null) throw new COMException("Planilha inexistente: " + Index, unchecked((int)0x8002000B));
                }
                else
                {
                    int n = Convert.ToInt32(Index);
                    if (n < 1 || n > wb.NumberOfSheets) throw new COMException("Planilha inexistente: " + Index, unchecked((int)0x8002000B));
                    sh = wb.GetSheetAt(n - 1);
                }
                return new WorksheetClass(_pasta, sh);
            }
        }
    }

    public interface _Worksheet
    {
        string Name { get; }
        Range Cells { get; }
    }

    public interface Worksheet : _Worksheet
    {
    }

    public class WorksheetClass : ObjetoCom, Worksheet
    {
        static WorksheetClass() { ExtensibleClassFactory.RegisterObjectCreationCallback(IUnknownExcel.Criar); }

        private readonly WorkbookClass _pasta;
        private readonly ISheet _sheet;

        internal WorksheetClass(WorkbookClass pasta, ISheet sheet)
        {
            _pasta = pasta;
            _sheet = sheet;
        }

        public string Name { get { return _sheet.SheetName; } }

        public Range Cells { get { return new Range(_pasta, _sheet, 1, 1); } }
    }

    public class Range
    {
        private readonly WorkbookClass _pasta;
        private readonly ISheet _sheet;

        internal Range(WorkbookClass pasta, ISheet sheet, int linha, int coluna)
        {
            _pasta = pasta;
            _sheet = sheet;
            Row = linha;
            Column = coluna;
        }

        /// <summary>1-based row and column.</summary>
        public int Row { get; }
        public int Column { get; }

        /// <summary>The cell at a 1-based row and column, counted from this range's first cell.</summary>
        public Range this[object RowIndex, object ColumnIndex]
        {
            get { return new Range(_pasta, _sheet, Row + Convert.ToInt32(RowIndex) - 1, Column + Convert.ToInt32(ColumnIndex) - 1); }
        }

        /// <summary>As Excel's Value2: a double for numbers and dates, a string, a bool, or null for an empty cell.</summary>
        public dynamic Value2
        {
            get
            {
                var wbAberta = _pasta.Pasta;
                var row = _sheet.GetRow(Row - 1);
                var cell = row == null ? null : row.GetCell(Column - 1);
                if (cell == null) return null;
                return Valor(cell, cell.CellType);
            }
        }

        private static object Valor(ICell cell, CellType tipo)
        {
            switch (tipo)
            {
                case CellType.Numeric: return cell.NumericCellValue;
                case CellType.String: return cell.StringCellValue;
                case CellType.Boolean: return cell.BooleanCellValue;
                case CellType.Formula: return Valor(cell, cell.CachedFormulaResultType);
                case CellType.Error: return (int)cell.ErrorCellValue;
                default: return null;
            }
        }
    }
}
