' Financeiro.NET.MenuStripEx: the main window's menu strip; a plain MenuStrip.
Namespace Financeiro.NET

    Public Class MenuStripEx
        Inherits MenuStrip
    End Class

End Namespace
