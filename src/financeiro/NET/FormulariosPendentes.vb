' Forms that the menu (or another screen) opens and no file of this program holds yet. Each is
' declared only so the program builds and the caller opens a window; later work writes each one.
Namespace Financeiro.NET

    Public Class frmTeste
        Inherits Form
        Public Sub New()
            Me.Text = "Testes"
        End Sub
    End Class

End Namespace
