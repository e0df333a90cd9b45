' Forms that the menu (or another screen) opens and no file of this program holds yet. Each is
' declared only so the program builds and the caller opens a window; later work writes each one.
Namespace Financeiro.NET

    Public Class frmCadastroHistorico
        Inherits Form
        Public Sub New()
            Me.Text = "Histórico"
        End Sub
    End Class

    Public Class frmCadastroContrato
        Inherits Form
        Public Sub New()
            Me.Text = "Contrato"
        End Sub
    End Class

    Public Class frmCadastroTipoCusto
        Inherits Form
        Public Sub New()
            Me.Text = "Tipo de Custo"
        End Sub
    End Class

    Public Class frmCadastroAgencia
        Inherits Form
        Public Sub New()
            Me.Text = "Agência"
        End Sub
    End Class

    Public Class frmCadastroBanco
        Inherits Form
        Public Sub New()
            Me.Text = "Banco"
        End Sub
    End Class

    Public Class frmCadastroContaCorrente
        Inherits Form
        Public Sub New()
            Me.Text = "Conta Corrente"
        End Sub
    End Class

    Public Class frmLanctoAdiantamento
        Inherits Form
        Public Sub New()
            Me.Text = "Lançamento de Adiantamento"
        End Sub
    End Class

    Public Class frmManutencaoPosicaoMensal
        Inherits Form
        Public Sub New()
            Me.Text = "Manutenção da Posição Mensal"
        End Sub
    End Class

    Public Class frmTransferenciaEntreContas
        Inherits Form
        Public Sub New()
            Me.Text = "Transferência entre Contas"
        End Sub
    End Class

    Public Class FrmConciliacaoFinac
        Inherits Form
        Public Sub New()
            Me.Text = "Conciliação Bancária"
        End Sub
    End Class

    Public Class FrmListRazaoBanco
        Inherits Form
        Public Sub New()
            Me.Text = "Razão Lançamentos p/ Banco"
        End Sub
    End Class

    Public Class frmListRazaoContabil
        Inherits Form
        Public Sub New()
            Me.Text = "Razão Contábil"
        End Sub
    End Class

    Public Class frmListContasPagar
        Inherits Form
        Public Sub New()
            Me.Text = "Contas a Pagar"
        End Sub
    End Class

    Public Class frmListRazaoLancamentos
        Inherits Form
        Public Sub New()
            Me.Text = "Razão Lançamento"
        End Sub
    End Class

    Public Class frmListLancamento_SemClassificacao
        Inherits Form
        Public Sub New()
            Me.Text = "Lançamento sem Classificação"
        End Sub
    End Class

    Public Class frmListConciliaPagFornecedor
        Inherits Form
        Public Sub New()
            Me.Text = "Conciliação de Fornecedores"
        End Sub
    End Class

    Public Class FrmListSaldoContaAberto
        Inherits Form
        Public Sub New()
            Me.Text = "Saldo Contas em Aberto"
        End Sub
    End Class

    Public Class frmListContasPagas
        Inherits Form
        Public Sub New()
            Me.Text = "Contas Pagas"
        End Sub
    End Class

    Public Class frmListContasPagasLancto
        Inherits Form
        Public Sub New()
            Me.Text = "Contas Pagas \ Lançamentos"
        End Sub
    End Class

    Public Class frmEmissaoCheque
        Inherits Form
        Public Sub New()
            Me.Text = "Emissão de Cheques"
        End Sub
    End Class

    Public Class frmListContasReceber
        Inherits Form
        Public Sub New()
            Me.Text = "Contas a Receber"
        End Sub
    End Class

    Public Class frmListContasRecebidas
        Inherits Form
        Public Sub New()
            Me.Text = "Contas Recebidas"
        End Sub
    End Class

    Public Class frmListControleFinanceiroContrato
        Inherits Form
        Public Sub New()
            Me.Text = "Controle Financeiro de Contratos"
        End Sub
    End Class

    Public Class frmListCCPagar
        Inherits Form
        Public Sub New()
            Me.Text = "Centro de Custo - A Pagar"
        End Sub
    End Class

    Public Class frmListCCReceber
        Inherits Form
        Public Sub New()
            Me.Text = "Centro de Custo - A Receber"
        End Sub
    End Class

    Public Class frmListCCPagas
        Inherits Form
        Public Sub New()
            Me.Text = "Centro de Custo - Pagas"
        End Sub
    End Class

    Public Class frmListCCRecebidas
        Inherits Form
        Public Sub New()
            Me.Text = "Centro de Custo - Recebidas"
        End Sub
    End Class

    Public Class frmListOrcamentoEfetivo
        Inherits Form
        Public Sub New()
            Me.Text = "Comparativo - Previsto x Realizado"
        End Sub
    End Class

    Public Class frmListPrevisaoOrcamentoPagto
        Inherits Form
        Public Sub New()
            Me.Text = "Listagem de Previsão"
        End Sub
    End Class

    Public Class frmListINSSRazao
        Inherits Form
        Public Sub New()
            Me.Text = "INSS / Razão"
        End Sub
    End Class

    Public Class frmListInssRetencaoPeriodo
        Inherits Form
        Public Sub New()
            Me.Text = "INSS - Retenções por período"
        End Sub
    End Class

    Public Class frmListIssRazao
        Inherits Form
        Public Sub New()
            Me.Text = "ISS / Razão"
        End Sub
    End Class

    Public Class frmListIssRetencaoPeriodo
        Inherits Form
        Public Sub New()
            Me.Text = "ISS - Retenções p/ período"
        End Sub
    End Class

    Public Class frmListDarfRazao
        Inherits Form
        Public Sub New()
            Me.Text = "IRRF / Razão"
        End Sub
    End Class

    Public Class frmListDarfRetencaoPeriodo
        Inherits Form
        Public Sub New()
            Me.Text = "IRRF - Retenções p/ período"
        End Sub
    End Class

    Public Class frmListGuiaIRRF_INSS
        Inherits Form
        Public Sub New()
            Me.Text = "Guia DARF \ GPS"
        End Sub
    End Class

    Public Class frmTeste
        Inherits Form
        Public Sub New()
            Me.Text = "Testes"
        End Sub
    End Class

    Public Class frmCadastroFornecedor
        Inherits Form
        Public Sub New(bancoDados As String)
            Me.Text = "Fornecedor"
        End Sub
    End Class

    Public Class frmBaixarAdiantamento
        Inherits Form
        Public Sub New()
            Me.Text = "Baixar Adiantamento"
        End Sub
        Public Sub LocalizarLanctoAdiantamento(id As Double)
            Throw New NotImplementedException("frmBaixarAdiantamento.LocalizarLanctoAdiantamento ainda não foi escrito.")
        End Sub
    End Class

    Public Class frmRelatorio
        Inherits Form
        Public cryRpt As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Public Sub New()
            Me.Text = "Relatório"
        End Sub
    End Class

End Namespace
