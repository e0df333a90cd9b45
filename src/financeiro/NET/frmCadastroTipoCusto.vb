Imports ADODB
Imports Modulos.classMySQL
Imports Modulos.classPrincipal

Namespace Financeiro.NET
''' <summary>
''' The cost types (tipo_custo) of the lançamentos: LP's and LR's LocalizarCusto read the
''' description, the sign (+ adds to the document value, - subtracts) and the percentage.
''' </summary>
Public Class frmCadastroTipoCusto

    Private Sub BtFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub BtNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        LimparForm(Me)
        chkAtivo.Checked = True
        ' New cost types start active with the + sign, index 0 of the list Load fills.
        cmbSinal.SelectedIndex = 0
        txtDescricao.Focus()
    End Sub

    Private Sub BtPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        ' The search window calls Localizar back by this name.
        PesquisarTipoCusto(Me, "Localizar", "")
    End Sub

    ''' <summary>Called back by name ("Localizar") from the search window.</summary>
    Public Sub Localizar(ByVal id As Double)
        Dim RS As New Recordset
        LimparForm(Me)
        If ConsultarParametros("select * from `tipo_custo` where id=?", RS, id) Then
            If RS.RecordCount > 0 Then
                txtCodigo.Text = Format(id, "00000")
                txtDescricao.Text = RS!descricao.Value.ToString()
                txtCodTributo.Text = RS!cod_tributo.Value.ToString()
                ' The stored sign selects the matching + or - entry of the combo that Load filled.
                cmbSinal.SelectedItem = RS!sinal.Value.ToString()
                ' The percentage is shown with four decimals, e.g. 2.5 becomes 2.5000 with the
                ' culture's decimal separator.
                txtPercentual.Text = FormatNumber(RS!percentual.Value, 4)
                chkAtivo.Checked = RS!ativo.Value
            End If
            RS.Close()
        End If
    End Sub

    ''' <summary>An empty code inserts a new cost type; otherwise that id is updated.</summary>
    Sub Salvar()
        ' The sign is required along with the description.
        Dim Mensagem As String = TestarCampos(New Control() {txtDescricao, cmbSinal})
        If Mensagem.Length > 0 Then
            MsgBox(Mensagem, MsgBoxStyle.Exclamation, "Informação requerida")
            txtDescricao.Focus()
            Exit Sub
        End If
        ' A blank percentage is saved as 0; any other text is parsed by CDec under the current
        ' culture.
        Dim percentual As Decimal = If(Trim(txtPercentual.Text) = "", 0D, CDec(txtPercentual.Text))
        ' The check box is stored as 1 or 0.
        Dim ativo As Integer = If(chkAtivo.Checked, 1, 0)
        If txtCodigo.Text.Length > 0 Then
            ' The sign is written as the combo's text, + or -; a failed statement stops before the
            ' audit entry.
            If Not ExecutarParametros("UPDATE `tipo_custo` SET descricao=?, cod_tributo=?, sinal=?, percentual=?, ativo=? WHERE id=?",
                                      txtDescricao.Text, txtCodTributo.Text, cmbSinal.Text, percentual, ativo, CInt(txtCodigo.Text)) Then Exit Sub
            GravaRastreamento("Alterou Tipo de Custo " & txtCodigo.Text)
        Else
            If Not ExecutarParametros("INSERT INTO `tipo_custo` (descricao, cod_tributo, sinal, percentual, ativo) VALUES (?, ?, ?, ?, ?)",
                                      txtDescricao.Text, txtCodTributo.Text, cmbSinal.Text, percentual, ativo) Then Exit Sub
            ' The new id becomes the code, so saving again updates this row.
            txtCodigo.Text = Format(GetLastInsertID("tipo_custo"), "00000")
            GravaRastreamento("Cadastrou Tipo de Custo " & txtCodigo.Text)
        End If
        MsgBox("Registro salvo com sucesso.", MsgBoxStyle.Information, "Salvo.")
    End Sub

    Private Sub BtSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    Private Sub BtExcluir_Click(sender As System.Object, e As System.EventArgs) Handles btExcluir.Click
        ExcluirCadastro(Me, txtCodigo.Text, "`tipo_custo`", "Excluiu o Tipo de Custo " & txtCodigo.Text)
    End Sub

    Private Sub txtPercentual_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPercentual.KeyPress
        ' SomenteDouble filters each keystroke of the percentage, the text Salvar later parses
        ' with CDec.
        SomenteDouble(e.KeyChar, txtPercentual, False)
    End Sub

    Private Sub frmCadastroTipoCusto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The two signs are added on load, and Localizar's SelectedItem and BtNovo's index 0 rely
        ' on them being there.
        cmbSinal.Items.AddRange(New Object() {"+", "-"})
        cmbSinal.SelectedIndex = 0
        ' Users with the read-only profile get save and delete disabled when the form loads.
        If usuario.perfil_menus = IdConsulta Then
            btSalvar.Enabled = False
            btExcluir.Enabled = False
        End If
    End Sub
End Class
End Namespace
