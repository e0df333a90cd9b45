' Apoio.UI forms that the main menu opens and no file of this program holds yet. Each is declared
' only so the program builds and the menu item opens a window; later work writes each one.
Namespace Apoio.UI

    Public Class frmConfiguracoes
        Inherits Form
        Public Sub New()
            Me.Text = "Configurações"
        End Sub
    End Class

    Public Class frmCadastroUsuarios
        Inherits Form
        Public Sub New()
            Me.Text = "Cadastro de Usuários"
        End Sub
    End Class

    Public Class frmCadastroPermissaoMenu
        Inherits Form
        Public Sub New(menu As MenuStrip)
            Me.Text = "Permissão de Menus"
        End Sub
    End Class

End Namespace
