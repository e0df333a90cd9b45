Imports ADODB
Imports Modulos.classMySQL
Imports Modulos.classPrincipal

Namespace Financeiro.NET
''' <summary>
''' The standard histories (historico_padrao in the accounting database, strBD_Contab) that the
''' lançamento and payment screens look up by id (active ones only).
''' </summary>
Public Class frmCadastroHistorico

    Private Sub BtFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub BtNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        LimparForm(Me)
        ' New histories start out active.
        chkAtivo.Checked = True
        txtDescricao.Focus()
    End Sub

    Private Sub BtPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        ' The search window calls Localizar back by this name.
        PesquisarHistorico(Me, "Localizar", "")
    End Sub

    ''' <summary>Called back by name ("Localizar") from the search window.</summary>
    Public Sub Localizar(ByVal id As Double)
        Dim RS As New Recordset
        LimparForm(Me)
        ' The table is qualified with strBD_Contab, so it is read from that database, and every
        ' statement of this form uses the same prefix.
        If ConsultarParametros("select * from " & strBD_Contab & ".`historico_padrao` where id=?", RS, id) Then
            If RS.RecordCount > 0 Then
                ' Zero-padded to five digits, e.g. 7 shows as 00007; CInt in Salvar reads it back
                ' as 7.
                txtCodigo.Text = Format(id, "00000")
                txtDescricao.Text = RS!descricao.Value.ToString()
                ' ativo holds the 1 or 0 that Salvar writes, converted to the check box's Boolean.
                chkAtivo.Checked = RS!ativo.Value
            End If
            RS.Close()
        End If
    End Sub

    ''' <summary>An empty code inserts a new history; otherwise that id is updated.</summary>
    Sub Salvar()
        Dim Mensagem As String = TestarCampos(New Control() {txtDescricao})
        If Mensagem.Length > 0 Then
            MsgBox(Mensagem, MsgBoxStyle.Exclamation, "Informação requerida")
            txtDescricao.Focus()
            Exit Sub
        End If
        ' The check box is stored as 1 or 0.
        Dim ativo As Integer = If(chkAtivo.Checked, 1, 0)
        If txtCodigo.Text.Length > 0 Then
            ' A failed update stops before the audit entry and the success message.
            If Not ExecutarParametros("UPDATE " & strBD_Contab & ".`historico_padrao` SET descricao=?, ativo=? WHERE id=?", txtDescricao.Text, ativo, CInt(txtCodigo.Text)) Then Exit Sub
            GravaRastreamento("Alterou Histórico " & txtCodigo.Text)
        Else
            If Not ExecutarParametros("INSERT INTO " & strBD_Contab & ".`historico_padrao` (descricao, ativo) VALUES (?, ?)", txtDescricao.Text, ativo) Then Exit Sub
            ' The new id becomes the code, so the next save of this form updates the same history.
            txtCodigo.Text = Format(GetLastInsertID("historico_padrao"), "00000")
            GravaRastreamento("Cadastrou Histórico " & txtCodigo.Text)
        End If
        MsgBox("Registro salvo com sucesso.", MsgBoxStyle.Information, "Salvo.")
    End Sub

    Private Sub BtSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    Private Sub BtExcluir_Click(sender As System.Object, e As System.EventArgs) Handles btExcluir.Click
        ' The table passed to ExcluirCadastro carries the same strBD_Contab prefix as the other
        ' statements here.
        ExcluirCadastro(Me, txtCodigo.Text, strBD_Contab & ".`historico_padrao`", "Excluiu o Histórico " & txtCodigo.Text)
    End Sub

    Private Sub frmCadastroHistorico_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Users with the read-only profile get save and delete disabled when the form loads.
        If usuario.perfil_menus = IdConsulta Then
            btSalvar.Enabled = False
            btExcluir.Enabled = False
        End If
    End Sub
End Class
End Namespace
