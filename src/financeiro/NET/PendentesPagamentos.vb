' Members and forms of the pagamento/recebimento screens that no file holds yet.
' They are declared only so the program builds; later work writes each one.
Namespace Financeiro.NET

    Partial Public Class frmPagamento
        ' Mirror: frmRecebimento (.2.vb/.3.vb).
        Private Sub TotalizarPagto()
            Throw New NotImplementedException("frmPagamento.TotalizarPagto ainda não foi escrito.")
        End Sub
        Public Sub LocalizarPagto(id As Double)
            Throw New NotImplementedException("frmPagamento.LocalizarPagto ainda não foi escrito.")
        End Sub
        Public Sub LocalizarContaCorrente(id As Double)
            Throw New NotImplementedException("frmPagamento.LocalizarContaCorrente ainda não foi escrito.")
        End Sub
        Public Sub LocalizarFavorecido(id As Double)
            Throw New NotImplementedException("frmPagamento.LocalizarFavorecido ainda não foi escrito.")
        End Sub
        Private Sub SalvarLancamento_tributos(custo As String, valor As Double, idLancamento As String, documento As String)
            Throw New NotImplementedException("frmPagamento.SalvarLancamento_tributos ainda não foi escrito.")
        End Sub
    End Class

    Partial Public Class frmRecebimento
        ' Mirror: frmPagamento.3.vb SalvarPagamento.
        Private Sub SalvarPagamento()
            Throw New NotImplementedException("frmRecebimento.SalvarPagamento ainda não foi escrito.")
        End Sub
    End Class

    Public Class frmLoginAcesso
        Inherits Form
        Public Sub New()
            Me.Text = "Acesso Restrito"
        End Sub
    End Class

End Namespace
