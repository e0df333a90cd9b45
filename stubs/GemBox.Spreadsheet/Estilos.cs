// Stand-in for the GemBox.Spreadsheet library: cell styles (font, fill, alignment, number format, borders).
// A style seen through a range changes every cell of the range.
using System.Collections.Generic;
using System.Drawing;

namespace GemBox.Spreadsheet
{
    internal sealed class DadosEstilo
    {
        public int? TamanhoFonte;
        public bool Italico;
        public int PesoFonte = ExcelFont.NormalWeight;
        public Color? Preenchimento;
        public HorizontalAlignmentStyle Alinhamento = HorizontalAlignmentStyle.General;
        public string FormatoNumero = "";
        public readonly Dictionary<MultipleBorders, KeyValuePair<Color, LineStyle>> Bordas =
            new Dictionary<MultipleBorders, KeyValuePair<Color, LineStyle>>();

        public bool Padrao
        {
            get
            {
                return TamanhoFonte == null && !Italico && PesoFonte == ExcelFont.NormalWeight && Preenchimento == null
                    && Alinhamento == HorizontalAlignmentStyle.General && string.IsNullOrEmpty(FormatoNumero) && Bordas.Count == 0;
            }
        }

        public string Chave()
        {
            var s = new System.Text.StringBuilder();
            s.Append(TamanhoFonte).Append('|').Append(Italico).Append('|').Append(PesoFonte).Append('|')
             .Append(Preenchimento.HasValue ? Preenchimento.Value.ToArgb().ToString() : "").Append('|')
             .Append(Alinhamento).Append('|').Append(FormatoNumero);
            foreach (var b in new[] { MultipleBorders.Top, MultipleBorders.Bottom, MultipleBorders.Left, MultipleBorders.Right })
            {
                KeyValuePair<Color, LineStyle> v;
                s.Append('|');
                if (Bordas.TryGetValue(b, out v)) s.Append(v.Key.ToArgb()).Append(':').Append(v.Value);
            }
            return s.ToString();
        }
    }

    public sealed class CellStyle
    {
        private readonly IList<DadosEstilo> _alvos;

        internal CellStyle(IList<DadosEstilo> alvos)
        {
            _alvos = alvos;
        }

        internal IList<DadosEstilo> Alvos { get { return _alvos; } }

        private DadosEstilo Primeiro { get { return _alvos.Count > 0 ? _alvos[0] : new DadosEstilo(); } }

        public ExcelFont Font { get { return new ExcelFont(this); } }

        public FillPattern FillPattern { get { return new FillPattern(this); } }

        public HorizontalAlignmentStyle HorizontalAlignment
        {
            get { return Primeiro.Alinhamento; }
            set { foreach (var a in _alvos) a.Alinhamento = value; }
        }

        public string NumberFormat
        {
            get { return Primeiro.FormatoNumero; }
            set { foreach (var a in _alvos) a.FormatoNumero = value ?? ""; }
        }
    }

    public sealed class ExcelFont
    {
        /// <summary>Weight of a bold font.</summary>
        public const int BoldWeight = 700;
        /// <summary>Weight of a normal font.</summary>
        public const int NormalWeight = 400;

        private readonly CellStyle _estilo;

        internal ExcelFont(CellStyle estilo)
        {
            _estilo = estilo;
        }

        private DadosEstilo Primeiro { get { return _estilo.Alvos.Count > 0 ? _estilo.Alvos[0] : new DadosEstilo(); } }

        /// <summary>Size in twentieths of a point.</summary>
        public int Size
        {
            get { return Primeiro.TamanhoFonte ?? 200; }
            set { foreach (var a in _estilo.Alvos) a.TamanhoFonte = value; }
        }

        public bool Italic
        {
            get { return Primeiro.Italico; }
            set { foreach (var a in _estilo.Alvos) a.Italico = value; }
        }

        public int Weight
        {
            get { return Primeiro.PesoFonte; }
            set { foreach (var a in _estilo.Alvos) a.PesoFonte = value; }
        }
    }

    public sealed class FillPattern
    {
        private readonly CellStyle _estilo;

        internal FillPattern(CellStyle estilo)
        {
            _estilo = estilo;
        }

        public void SetSolid(Color color)
        {
            foreach (var a in _estilo.Alvos) a.Preenchimento = color;
        }
    }
}
