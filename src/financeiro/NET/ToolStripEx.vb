' Financeiro.NET.ToolStripEx: the screens' tool strip; a plain ToolStrip.
Namespace Financeiro.NET

    Public Class ToolStripEx
        Inherits ToolStrip

        Public Sub New()
            MyBase.New()
        End Sub
    End Class

End Namespace
