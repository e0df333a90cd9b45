Imports ADODB
Imports Modulos.classMySQL
Imports Modulos.classPrincipal

Namespace Financeiro.NET
''' <summary>
''' The banks (banco). A new bank takes its number as its id: the payment screens look the
''' current accounts up by id_banco with the bank number they show (frmPagamento.SalvarPagamento.vb,
''' frmRecebimento.Localizar.vb), so the two must agree.
''' </summary>
Public Class frmCadastroBanco

    Private Sub BtFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub BtNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        LimparForm(Me)
        chkAtivo.Checked = True
        txtNumero.ReadOnly = False
        txtNumero.Focus()
    End Sub

    Private Sub BtPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        PesquisarBanco(Me, "Localizar", "")
    End Sub

    ''' <summary>Called back by name ("Localizar") from the search window.</summary>
    Public Sub Localizar(ByVal id As Double)
        Dim RS As New Recordset
        LimparForm(Me)
        If ConsultarParametros("select * from `banco` where id=?", RS, id) Then
            If RS.RecordCount > 0 Then
                txtCodigo.Text = Format(id, "00000")
                txtNumero.Text = RS!numero.Value.ToString()
                txtDescricao.Text = RS!descricao.Value.ToString()
                chkAtivo.Checked = RS!ativo.Value
                ' The number is the bank's id, so a saved bank keeps it.
                txtNumero.ReadOnly = True
            End If
            RS.Close()
        End If
    End Sub

    ''' <summary>An empty code inserts a new bank (id = its number); otherwise that id is updated.</summary>
    Sub Salvar()
        Dim Mensagem As String = TestarCampos(New Control() {txtNumero, txtDescricao})
        If Mensagem.Length > 0 Then
            MsgBox(Mensagem, MsgBoxStyle.Exclamation, "Informação requerida")
            txtNumero.Focus()
            Exit Sub
        End If
        Dim ativo As Integer = If(chkAtivo.Checked, 1, 0)
        If txtCodigo.Text.Length > 0 Then
            If Not ExecutarParametros("UPDATE `banco` SET descricao=?, ativo=? WHERE id=?", txtDescricao.Text, ativo, CInt(txtCodigo.Text)) Then Exit Sub
            GravaRastreamento("Alterou Banco " & txtNumero.Text)
        Else
            If Not ExecutarParametros("INSERT INTO `banco` (id, numero, descricao, ativo) VALUES (?, ?, ?, ?)", CInt(txtNumero.Text), txtNumero.Text, txtDescricao.Text, ativo) Then Exit Sub
            txtCodigo.Text = Format(CInt(txtNumero.Text), "00000")
            txtNumero.ReadOnly = True
            GravaRastreamento("Cadastrou Banco " & txtNumero.Text)
        End If
        MsgBox("Registro salvo com sucesso.", MsgBoxStyle.Information, "Salvo.")
    End Sub

    Private Sub BtSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    Private Sub BtExcluir_Click(sender As System.Object, e As System.EventArgs) Handles btExcluir.Click
        ExcluirCadastro(Me, txtCodigo.Text, "`banco`", "Excluiu o Banco " & txtNumero.Text)
    End Sub

    Private Sub txtNumero_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero.KeyPress
        SomenteInteger(e.KeyChar, txtNumero, False)
    End Sub

    Private Sub frmCadastroBanco_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Users with the read-only profile get save and delete disabled when the form loads.
        If usuario.perfil_menus = IdConsulta Then
            btSalvar.Enabled = False
            btExcluir.Enabled = False
        End If
    End Sub
End Class
End Namespace
