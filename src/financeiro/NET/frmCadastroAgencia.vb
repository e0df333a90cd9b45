Imports ADODB
Imports Modulos.classMySQL
Imports Modulos.classPrincipal

Namespace Financeiro.NET
''' <summary>
''' The bank branches (agencia), each with its bank's id, number and name copied from banco, as
''' modLocal.CarregarAgencia and the current-account register read them.
''' </summary>
Public Class frmCadastroAgencia

    Private Sub BtFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub BtNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        ' For a new record the form is cleared, the branch defaults to active, and focus goes to
        ' the bank search, the only way the bank fields get filled.
        LimparForm(Me)
        chkAtivo.Checked = True
        btPesqBanco.Focus()
    End Sub

    Private Sub BtPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        ' An empty filter lists all branches, active or not; the chosen one comes back through
        ' Localizar.
        PesquisarAgencia(Me, "Localizar", "")
    End Sub

    ''' <summary>Called back by name ("Localizar") from the search window.</summary>
    Public Sub Localizar(ByVal id As Double)
        Dim RS As New Recordset
        LimparForm(Me)
        If ConsultarParametros("select * from `agencia` where id=?", RS, id) Then
            If RS.RecordCount > 0 Then
                ' Id 7 shows as "00007". Salvar reads it back with Val, so the padding does not
                ' matter.
                txtCodigo.Text = Format(id, "00000")
                txtCodigoBanco.Text = RS!id_banco.Value.ToString()
                txtNumeroBanco.Text = RS!numero_banco.Value.ToString()
                txtDescricaoBanco.Text = RS!descricao_banco.Value.ToString()
                txtAgencia.Text = RS!agencia.Value.ToString()
                txtDigito.Text = RS!digito.Value.ToString()
                txtDescricao.Text = RS!descricao.Value.ToString()
                ' The stored ativo value is assigned to Checked as it comes from the database.
                chkAtivo.Checked = RS!ativo.Value
            End If
            RS.Close()
        End If
    End Sub

    ''' <summary>Called back by name ("LocalizarBanco") from the bank search.</summary>
    Public Sub LocalizarBanco(ByVal id As Double)
        Dim RS As New Recordset
        ' The bank fields are cleared first, so an id that is not found leaves them empty, and the
        ' required-field check on txtDescricaoBanco then stops the save.
        txtCodigoBanco.Text = ""
        txtNumeroBanco.Text = ""
        txtDescricaoBanco.Text = ""
        If ConsultarParametros("select numero, descricao from `banco` where id=?", RS, id) Then
            If RS.RecordCount > 0 Then
                txtCodigoBanco.Text = id.ToString()
                txtNumeroBanco.Text = RS!numero.Value.ToString()
                txtDescricaoBanco.Text = RS!descricao.Value.ToString()
            End If
            RS.Close()
        End If
    End Sub

    Private Sub BtPesqBanco_Click(sender As System.Object, e As System.EventArgs) Handles btPesqBanco.Click
        ' Only active banks can be picked for a branch.
        PesquisarBanco(Me, "LocalizarBanco", "ativo=1")
    End Sub

    ''' <summary>An empty code inserts a new branch; otherwise that id is updated.</summary>
    Sub Salvar()
        Dim Mensagem As String = TestarCampos(New Control() {txtDescricaoBanco, txtAgencia, txtDescricao})
        If Mensagem.Length > 0 Then
            MsgBox(Mensagem, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If
        ' The seven column values come in the same order as campos, with the id last for the
        ' update's WHERE. CInt on the bank code relies on the bank search having filled it along
        ' with the required description.
        Dim valores() As Object = {CInt(txtCodigoBanco.Text), txtNumeroBanco.Text, txtDescricaoBanco.Text, txtAgencia.Text, txtDigito.Text, txtDescricao.Text, If(chkAtivo.Checked, 1, 0), Val(txtCodigo.Text)}
        Dim campos As String = "id_banco=?, numero_banco=?, descricao_banco=?, agencia=?, digito=?, descricao=?, ativo=?"
        ' A non-empty code means the branch already exists.
        If txtCodigo.Text.Length > 0 Then
            If Not ExecutarParametros("UPDATE `agencia` SET " & campos & " WHERE id=?", valores) Then Exit Sub
            GravaRastreamento("Alterou Agência " & txtAgencia.Text)
        Else
            ' Take(7) drops the trailing id, since the insert has no WHERE placeholder for it.
            If Not ExecutarParametros("INSERT INTO `agencia` SET " & campos, valores.Take(7).ToArray()) Then Exit Sub
            ' Showing the new id makes a second save update this row instead of inserting another
            ' one.
            txtCodigo.Text = Format(GetLastInsertID("agencia"), "00000")
            GravaRastreamento("Cadastrou Agência " & txtAgencia.Text)
        End If
        MsgBox("Registro salvo com sucesso.", MsgBoxStyle.Information, "Salvo.")
    End Sub

    Private Sub BtSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    Private Sub BtExcluir_Click(sender As System.Object, e As System.EventArgs) Handles btExcluir.Click
        ExcluirCadastro(Me, txtCodigo.Text, "`agencia`", "Excluiu a Agência " & txtAgencia.Text)
    End Sub

    Private Sub frmCadastroAgencia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Users with the read-only profile get save and delete disabled when the form loads.
        If usuario.perfil_menus = IdConsulta Then
            btSalvar.Enabled = False
            btExcluir.Enabled = False
        End If
    End Sub
End Class
End Namespace
