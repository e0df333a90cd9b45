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

End Namespace
