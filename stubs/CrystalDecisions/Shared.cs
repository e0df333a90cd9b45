// Stand-in for the Crystal Reports runtime: CrystalDecisions.Shared (parameter values, page margins, export options).
using System.Collections;
using System.Collections.Generic;

namespace CrystalDecisions.Shared
{
    public abstract class ParameterValue
    {
    }

    public class ParameterDiscreteValue : ParameterValue
    {
        public object Value { get; set; }

        public override string ToString()
        {
            return Value == null ? "" : System.Convert.ToString(Value);
        }
    }

    public class ParameterValues : IEnumerable
    {
        private readonly List<ParameterValue> _valores = new List<ParameterValue>();

        public int Count { get { return _valores.Count; } }

        public ParameterValue this[int index] { get { return _valores[index]; } }

        public void Add(ParameterValue value)
        {
            _valores.Add(value);
        }

        public void Clear()
        {
            _valores.Clear();
        }

        public IEnumerator GetEnumerator()
        {
            return _valores.GetEnumerator();
        }
    }

    /// <summary>A report parameter: its name and the values it currently holds.</summary>
    public interface IParameterField
    {
        string Name { get; }
        ParameterValues CurrentValues { get; }
    }

    public struct PageMargins
    {
        public PageMargins(int leftMargin, int topMargin, int rightMargin, int bottomMargin)
        {
            this.leftMargin = leftMargin;
            this.topMargin = topMargin;
            this.rightMargin = rightMargin;
            this.bottomMargin = bottomMargin;
        }

        public int leftMargin { get; set; }
        public int topMargin { get; set; }
        public int rightMargin { get; set; }
        public int bottomMargin { get; set; }

        public static PageMargins Empty { get { return new PageMargins(0, 0, 0, 0); } }
    }

    public enum ExportDestinationType
    {
        NoDestination = 0,
        DiskFile = 1
    }

    public enum ExportFormatType
    {
        NoFormat = 0,
        PortableDocFormat = 5,
        Excel = 4,
        WordForWindows = 3,
        RichText = 2,
        Text = 8,
        CharacterSeparatedValues = 9
    }

    public class DiskFileDestinationOptions
    {
        public string DiskFileName { get; set; }
    }

    public class PdfRtfWordFormatOptions
    {
        public int FirstPageNumber { get; set; }
        public int LastPageNumber { get; set; }
        public bool UsePageRange { get; set; }
    }

    public class ExportOptions
    {
        public ExportDestinationType ExportDestinationType { get; set; }
        public ExportFormatType ExportFormatType { get; set; }
        public object DestinationOptions { get; set; }
        public object FormatOptions { get; set; }
    }
}

namespace CrystalDecisions.ReportSource
{
    /// <summary>Anything a viewer can show: here, a ReportDocument.</summary>
    public interface IReportSource
    {
    }
}
