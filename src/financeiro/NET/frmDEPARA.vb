' Form for picking a source ("DE") and a target ("PARA") server, a table on each, and loading each
' chosen table's fields into one shared list view. Load stores the global MySQL database name in
' sconexaoAtual before filling either server combo. BttFecha later disconnects and reconnects to
' that stored database, so the global connection ends up pointing where it was when the form
' opened.
Option Explicit On

Imports ADODB
Imports Modulos
Imports Modulos.classPrincipal
Imports Modulos.classFuncoes

Namespace Financeiro.NET
Public Class frmDEPARA

    'Variável de instância para o BD selecionado na tela inicial
    Private sconexaoAtual As String

    Private Sub cmdfechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Close()
    End Sub
    Private Sub frmDEPARA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' Must be captured here, at Load, because BttFecha restores mySqlDataBase from this
            ' value when the form closes.
            sconexaoAtual = mySqlDataBase

            CarregarServidor(cmbservidor)
            CarregarServidor(cmbservidorPara)

        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description & " - Rotina: AtualizaBancoDeDados_View" & vbNullString, "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmbservidor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbservidor.SelectedIndexChanged
        cmbTabela.SelectedItem = 0
        CarregarTabelas(cmbTabela, cmbservidor.Text)
    End Sub

    Private Sub cmbservidorPara_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbservidorPara.SelectedIndexChanged
        cmbTabelaPara.SelectedItem = 0
        CarregarTabelas(cmbTabelaPara, cmbservidorPara.Text)
    End Sub

    Private Sub BttFecha_Click(sender As Object, e As EventArgs) Handles BttFecha.Click

        'Desconecta Base Atual
        classMySQL.Desconectar()
        'Restaura Base original de Apoio
        mySqlDataBase = sconexaoAtual

        ' Reuses the global host, port, user and password; only the database name comes from the
        ' value saved at Load.
        Dim lRetorno = classMySQL.Conectar(mySqlHostName, CInt(mySqlPort), mySqlDataBase, mySqlUserName, mySqlPassWord)

        ' A failed reconnect is only reported; the form still closes.
        If lRetorno = False Then
            MsgBox("Não foi possível conectar ao banco de dados MySQL selecionado." &
                   vbNewLine &
                   vbNewLine &
                   "Por favor, verifique se as informações a seguir estão corretas.", MsgBoxStyle.Information)
        End If

        Me.Close()

    End Sub

    Private Sub cmbTabela_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTabela.SelectedIndexChanged
        ' Both table combos fill the same lvItem; the "DE" here and the "PARA" below are the only
        ' difference between the two calls.
        CarregaCamposTabela(lvItem, cmbTabela.Text, "DE")

    End Sub

    Private Sub cmbTabelaPara_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTabelaPara.SelectedIndexChanged
        CarregaCamposTabela(lvItem, cmbTabelaPara.Text, "PARA")
    End Sub
End Class
End Namespace
