// Stand-in for the GemBox.Spreadsheet library: the enums its callers use.
using System;

namespace GemBox.Spreadsheet
{
    public enum XlsxOptions
    {
        None = 0
    }

    [Flags]
    public enum MultipleBorders
    {
        None = 0,
        Top = 1,
        Bottom = 2,
        Left = 4,
        Right = 8,
        Outside = Top | Bottom | Left | Right
    }

    public enum LineStyle
    {
        None,
        Thin,
        Medium,
        Dashed,
        Dotted,
        Thick,
        Double,
        Hair
    }

    public enum HorizontalAlignmentStyle
    {
        General,
        Left,
        Center,
        Right,
        Fill,
        Justify,
        CenterAcross,
        Distributed
    }
}
