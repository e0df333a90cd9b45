' Forms that the menu (or another screen) opens and no file of this program holds yet. Each is
' declared only so the program builds and the caller opens a window; later work writes each one.
Namespace Financeiro.NET

    Public Class frmMySqlConfig
        Inherits Form
        Public Sub New()
            Me.Text = "Configurar Conexão"
        End Sub
    End Class

    Public Class frmMySqlBackUp
        Inherits Form
        Public Sub New()
            Me.Text = "Criar Backup"
        End Sub
    End Class

    Public Class frmMySqlRestore
        Inherits Form
        Public Sub New()
            Me.Text = "Restaurar Backup"
        End Sub
    End Class

    Public Class frmRastreamento
        Inherits Form
        Public Sub New()
            Me.Text = "Rastreamento das Operações"
        End Sub
    End Class

    Public Class frmTeste
        Inherits Form
        Public Sub New()
            Me.Text = "Testes"
        End Sub
    End Class

End Namespace
