Imports ADODB
Imports Modulos.classMySQL
Imports Modulos.classPrincipal

Namespace Financeiro.NET
''' <summary>
''' The current accounts (conta_corrente), each with its branch and bank copied from agencia and
''' the accounting account (plano_contas id, printed code and name) that the payments, receipts
''' and their accounting entries use.
''' </summary>
Public Class frmCadastroContaCorrente

    Private Sub BtFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub BtNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        ' For a new record the form is cleared, the account defaults to active, and focus goes to
        ' the branch search, which fills the branch and bank fields.
        LimparForm(Me)
        chkAtivo.Checked = True
        btPesqAgencia.Focus()
    End Sub

    Private Sub BtPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        ' An empty filter lists all accounts, active or not; the chosen one comes back through
        ' Localizar.
        PesquisarContaCorrente(Me, "Localizar", "")
    End Sub

    ''' <summary>Called back by name ("Localizar") from the search window.</summary>
    Public Sub Localizar(ByVal id As Double)
        Dim RS As New Recordset
        LimparForm(Me)
        If ConsultarParametros("select * from `conta_corrente` where id=?", RS, id) Then
            If RS.RecordCount > 0 Then
                ' Id 12 shows as "00012". Salvar reads it back with Val, so the padding does not
                ' matter.
                txtCodigo.Text = Format(id, "00000")
                ' The bank and branch columns are copies made from agencia when the account was
                ' saved, not live links.
                txtCodigoBanco.Text = RS!id_banco.Value.ToString()
                txtCodigoAgencia.Text = RS!id_agencia.Value.ToString()
                txtNumeroBanco.Text = RS!numero_banco.Value.ToString()
                txtDescricaoBanco.Text = RS!descricao_banco.Value.ToString()
                txtAgencia.Text = RS!agencia.Value.ToString()
                txtAgenciaDigito.Text = RS!agencia_digito.Value.ToString()
                txtContaCorrente.Text = RS!conta_corrente.Value.ToString()
                txtDigito.Text = RS!digito.Value.ToString()
                txtIdContaContabil.Text = RS!id_conta_contabil.Value.ToString()
                txtContaContabil.Text = RS!conta_contabil.Value.ToString()
                txtDescricaoContaContabil.Text = RS!descricao_conta_contabil.Value.ToString()
                ' The stored ativo value is assigned to Checked as it comes from the database.
                chkAtivo.Checked = RS!ativo.Value
            End If
            RS.Close()
        End If
    End Sub

    ''' <summary>Called back by name ("LocalizarAgencia") from the branch search: branch and bank.</summary>
    Public Sub LocalizarAgencia(ByVal id As Double)
        Dim RS As New Recordset
        ' All six branch and bank fields are cleared first, so an id that is not found leaves
        ' nothing of the previous branch.
        txtCodigoAgencia.Text = ""
        txtCodigoBanco.Text = ""
        txtNumeroBanco.Text = ""
        txtDescricaoBanco.Text = ""
        txtAgencia.Text = ""
        txtAgenciaDigito.Text = ""
        If ConsultarParametros("select * from `agencia` where id=?", RS, id) Then
            If RS.RecordCount > 0 Then
                txtCodigoAgencia.Text = id.ToString()
                txtCodigoBanco.Text = RS!id_banco.Value.ToString()
                txtNumeroBanco.Text = RS!numero_banco.Value.ToString()
                txtDescricaoBanco.Text = RS!descricao_banco.Value.ToString()
                txtAgencia.Text = RS!agencia.Value.ToString()
                ' The branch's digito column becomes this account's agencia_digito.
                txtAgenciaDigito.Text = RS!digito.Value.ToString()
            End If
            RS.Close()
        End If
    End Sub

    Private Sub BtPesqAgencia_Click(sender As System.Object, e As System.EventArgs) Handles btPesqAgencia.Click
        ' Only active branches can be picked for an account.
        PesquisarAgencia(Me, "LocalizarAgencia", "ativo=1")
    End Sub

    ''' <summary>Called back by name ("LocalizarConta") from the account search, which lists id_pc_antigo.</summary>
    Public Sub LocalizarConta(ByVal id As Double)
        Dim RS As New Recordset
        ' The three accounting fields are cleared first, so an unmatched id leaves them empty and
        ' the required check on txtContaContabil stops the save.
        txtIdContaContabil.Text = ""
        txtContaContabil.Text = ""
        txtDescricaoContaContabil.Text = ""
        ' The account search returns id_pc_antigo, not the plano_contas id, so the lookup goes
        ' through that column. The account's own id, printed code and trimmed name are then
        ' copied.
        If ConsultarParametros("select id, conta_impressao, descricao from `" & strBD_PlanoContas & "`.`plano_contas` where id_pc_antigo=?", RS, id) Then
            If RS.RecordCount > 0 Then
                txtIdContaContabil.Text = RS!id.Value.ToString()
                txtContaContabil.Text = RS!conta_impressao.Value.ToString()
                txtDescricaoContaContabil.Text = Trim(RS!descricao.Value.ToString())
            End If
            RS.Close()
        End If
    End Sub

    Private Sub BtPesqConta_Click(sender As System.Object, e As System.EventArgs) Handles btPesqConta.Click
        ' Only active accounting accounts are offered.
        PesquisarConta(Me, "LocalizarConta", "ativo=1")
    End Sub

    ''' <summary>An empty code inserts a new account; otherwise that id is updated.</summary>
    Sub Salvar()
        ' The required fields are the bank description, filled only with the branch codes, the
        ' account number, and the printed accounting code, filled only with its id. The CInt
        ' conversions below depend on those searches.
        Dim Mensagem As String = TestarCampos(New Control() {txtDescricaoBanco, txtContaCorrente, txtContaContabil})
        If Mensagem.Length > 0 Then
            MsgBox(Mensagem, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If
        ' Twelve column values in the order of campos, then the id for the update's WHERE. Val
        ' turns an empty code into 0, a value only the update branch would use.
        Dim valores() As Object = {CInt(txtCodigoBanco.Text), CInt(txtCodigoAgencia.Text), txtNumeroBanco.Text, txtDescricaoBanco.Text, txtAgencia.Text, txtAgenciaDigito.Text,
                                   txtContaCorrente.Text, txtDigito.Text, CInt(txtIdContaContabil.Text), txtContaContabil.Text, txtDescricaoContaContabil.Text, If(chkAtivo.Checked, 1, 0), Val(txtCodigo.Text)}
        Dim campos As String = "id_banco=?, id_agencia=?, numero_banco=?, descricao_banco=?, agencia=?, agencia_digito=?, conta_corrente=?, digito=?, " &
                               "id_conta_contabil=?, conta_contabil=?, descricao_conta_contabil=?, ativo=?"
        ' A non-empty code means the account already exists.
        If txtCodigo.Text.Length > 0 Then
            If Not ExecutarParametros("UPDATE `conta_corrente` SET " & campos & " WHERE id=?", valores) Then Exit Sub
            GravaRastreamento("Alterou Conta Corrente " & txtContaCorrente.Text)
        Else
            ' Take(12) drops the trailing id, since the insert has no WHERE placeholder for it.
            If Not ExecutarParametros("INSERT INTO `conta_corrente` SET " & campos, valores.Take(12).ToArray()) Then Exit Sub
            ' Showing the new id makes a second save update this row instead of inserting another
            ' one.
            txtCodigo.Text = Format(GetLastInsertID("conta_corrente"), "00000")
            GravaRastreamento("Cadastrou Conta Corrente " & txtContaCorrente.Text)
        End If
        MsgBox("Registro salvo com sucesso.", MsgBoxStyle.Information, "Salvo.")
    End Sub

    Private Sub BtSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    Private Sub BtExcluir_Click(sender As System.Object, e As System.EventArgs) Handles btExcluir.Click
        ExcluirCadastro(Me, txtCodigo.Text, "`conta_corrente`", "Excluiu a Conta Corrente " & txtContaCorrente.Text)
    End Sub

    Private Sub frmCadastroContaCorrente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Users with the read-only profile get save and delete disabled when the form loads.
        If usuario.perfil_menus = IdConsulta Then
            btSalvar.Enabled = False
            btExcluir.Enabled = False
        End If
    End Sub
End Class
End Namespace
