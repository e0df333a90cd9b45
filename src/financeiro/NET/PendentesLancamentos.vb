' Members and forms of the lançamento screens that no file holds yet.
' They are declared only so the program builds; later work writes each one.
Namespace Financeiro.NET

    Partial Public Class frmLanctoReceber
        Private Sub LimparCampos()
            Throw New NotImplementedException("frmLanctoReceber.LimparCampos ainda não foi escrito.")
        End Sub
        Private Sub Salvar()
            Throw New NotImplementedException("frmLanctoReceber.Salvar ainda não foi escrito.")
        End Sub
        Private Sub PesquisarRastreamento()
            Throw New NotImplementedException("frmLanctoReceber.PesquisarRastreamento ainda não foi escrito.")
        End Sub
    End Class

    Partial Public Class frmLanctoReceberSimples
        Public Sub LocalizarLancto(id As Double)
            Throw New NotImplementedException("frmLanctoReceberSimples.LocalizarLancto ainda não foi escrito.")
        End Sub
    End Class

    Public Class frmLanctoPagarSimples
        Inherits Form
        Friend txtCodigo As New TextBox
        Public Sub New()
            Me.Text = "Lançamento Simplificado (E\S)"
        End Sub
        Public Sub LocalizarLancto(id As Double)
            Throw New NotImplementedException("frmLanctoPagarSimples.LocalizarLancto ainda não foi escrito.")
        End Sub
    End Class

End Namespace
