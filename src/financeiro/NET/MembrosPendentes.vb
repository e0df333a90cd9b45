' Members that the existing screens call and none of their files holds. They are declared only so
' the program builds; later work writes each one (see the mirror form named beside it).
Namespace Financeiro.NET

    Partial Public Class frmLanctoPagar
        ' Mirror: frmLanctoReceber (.3.vb/.4.vb).
        Private Sub LimparCampos()
            Throw New NotImplementedException("frmLanctoPagar.LimparCampos ainda não foi escrito.")
        End Sub
        Private Sub Salvar()
            Throw New NotImplementedException("frmLanctoPagar.Salvar ainda não foi escrito.")
        End Sub
        Private Sub PesquisarRastreamento()
            Throw New NotImplementedException("frmLanctoPagar.PesquisarRastreamento ainda não foi escrito.")
        End Sub
        Private Sub TotalizarVenc()
            Throw New NotImplementedException("frmLanctoPagar.TotalizarVenc ainda não foi escrito.")
        End Sub
        Private Sub TotalizarCentroCusto()
            Throw New NotImplementedException("frmLanctoPagar.TotalizarCentroCusto ainda não foi escrito.")
        End Sub
        Private Sub ProcuraArquivos()
            Throw New NotImplementedException("frmLanctoPagar.ProcuraArquivos ainda não foi escrito.")
        End Sub
        Private Sub AdicionarVenc()
            Throw New NotImplementedException("frmLanctoPagar.AdicionarVenc ainda não foi escrito.")
        End Sub
    End Class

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

    Partial Public Class frmLanctoReceberSimples
        Public Sub LocalizarLancto(id As Double)
            Throw New NotImplementedException("frmLanctoReceberSimples.LocalizarLancto ainda não foi escrito.")
        End Sub
    End Class

End Namespace
