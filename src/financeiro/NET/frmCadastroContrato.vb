Imports ADODB
Imports Modulos.classMySQL
Imports Modulos.classPrincipal

Namespace Financeiro.NET
''' <summary>
''' The contracts (table contrato) that LP's and LR's contract lookup and frmConciliacaoContratos
''' read by id.
''' </summary>
Public Class frmCadastroContrato

    Private Sub BtFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub BtNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        LimparForm(Me)
        txtContrato.Focus()
    End Sub

    Private Sub BtPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        ' The search window calls this form's public Localizar back by the name passed here.
        PesquisarContrato(Me, "Localizar", "")
    End Sub

    ''' <summary>Called back by name ("Localizar") from the search window.</summary>
    Public Sub Localizar(ByVal id As Double)
        Dim RS As New Recordset
        LimparForm(Me)
        If ConsultarParametros("select * from `contrato` where id=?", RS, id) Then
            If RS.RecordCount > 0 Then
                ' The id is shown zero-padded to five digits, so 42 becomes 00042; Salvar's CInt
                ' turns that text back into 42 for the WHERE clause.
                txtCodigo.Text = Format(id, "00000")
                txtContrato.Text = RS!contrato.Value.ToString()
                txtContratada.Text = RS!Contratada.Value.ToString()
            End If
            RS.Close()
        End If
    End Sub

    ''' <summary>An empty code inserts a new contract; otherwise that id is updated.</summary>
    Sub Salvar()
        ' Both the contract and the contracted party are required; when TestarCampos returns a
        ' message, nothing is written.
        Dim Mensagem As String = TestarCampos(New Control() {txtContrato, txtContratada})
        If Mensagem.Length > 0 Then
            MsgBox(Mensagem, MsgBoxStyle.Exclamation, "Informação requerida")
            txtContrato.Focus()
            Exit Sub
        End If
        ' A code left by Localizar or by an earlier insert means the row already exists, so it is
        ' updated; an empty code means a new row.
        If txtCodigo.Text.Length > 0 Then
            ' When the statement reports failure, the method stops before the audit entry and the
            ' success message.
            If Not ExecutarParametros("UPDATE `contrato` SET contrato=?, Contratada=? WHERE id=?", txtContrato.Text, txtContratada.Text, CInt(txtCodigo.Text)) Then Exit Sub
            GravaRastreamento("Alterou Contrato " & txtContrato.Text)
        Else
            If Not ExecutarParametros("INSERT INTO `contrato` (contrato, Contratada) VALUES (?, ?)", txtContrato.Text, txtContratada.Text) Then Exit Sub
            ' The new id goes back into the code box, so a second save of the same form updates
            ' this row instead of inserting another.
            txtCodigo.Text = Format(GetLastInsertID("contrato"), "00000")
            GravaRastreamento("Cadastrou Contrato " & txtContrato.Text)
        End If
        MsgBox("Registro salvo com sucesso.", MsgBoxStyle.Information, "Salvo.")
    End Sub

    Private Sub BtSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    Private Sub BtExcluir_Click(sender As System.Object, e As System.EventArgs) Handles btExcluir.Click
        ' ExcluirCadastro gets the current code and the backtick-quoted table, and the audit text
        ' names the contract by its text rather than its code.
        ExcluirCadastro(Me, txtCodigo.Text, "`contrato`", "Excluiu o Contrato " & txtContrato.Text)
    End Sub

    Private Sub frmCadastroContrato_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Users with the read-only profile get save and delete disabled when the form loads.
        If usuario.perfil_menus = IdConsulta Then
            btSalvar.Enabled = False
            btExcluir.Enabled = False
        End If
    End Sub
End Class
End Namespace
