Imports ADODB
Imports Modulos.classMySQL
Imports Modulos.classPrincipal

Namespace Financeiro.NET
''' <summary>
''' The suppliers and payees (fornecedor, with their contacts in fornecedor_contato) of the
''' database named when the form is built (strBD_Almox, the one strBD_Fornecedor names too): the
''' rows the lançamento and payment screens find by id (ativo = 1, fornecedor = 1), with the
''' accounting account (conta_ctb) they debit or credit.
''' </summary>
Public Class frmCadastroFornecedor

    ''' <summary>
    ''' Database name given to the constructor; every table reference goes through Tabela with it,
    ''' and being ReadOnly it cannot change after construction.
    ''' </summary>
    Private ReadOnly strBancoDados As String

    Public Sub New(bancoDados As String)
        InitializeComponent()
        ' It is set in the constructor, so it is in place before any handler can build a query.
        strBancoDados = bancoDados
    End Sub

    ''' <summary>
    ''' Wraps database and table in backticks, e.g. a database db and the name fornecedor give
    ''' `db`.`fornecedor`.
    ''' </summary>
    Private Function Tabela(nome As String) As String
        Return "`" & strBancoDados & "`.`" & nome & "`"
    End Function

    Private Sub BtFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub BtNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        LimparForm(Me)
        ' New suppliers start out active, as supplier and payee, and not associated.
        chkAtivo.Checked = True
        chkFornecedor.Checked = True
        chkFavorecido.Checked = True
        txtNome.Focus()
    End Sub

    Private Sub BtPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        ' The search window calls Localizar back by this name.
        PesquisarFornecedor(Me, "Localizar", "")
    End Sub

    ''' <summary>Called back by name ("Localizar") from the search window.</summary>
    Public Sub Localizar(ByVal id As Double)
        Dim RS As New Recordset
        LimparForm(Me)
        ' The supplier row and its contacts are read with two queries on the same Recordset, which
        ' is closed in between.
        If ConsultarParametros("select * from " & Tabela("fornecedor") & " where id=?", RS, id) Then
            If RS.RecordCount > 0 Then
                txtCodigo.Text = Format(id, "00000")
                txtNome.Text = RS!nome.Value.ToString()
                txtCnpj.Text = RS!cnpj.Value.ToString()
                txtIe.Text = RS!ie.Value.ToString()
                txtTelefone.Text = RS!telefone.Value.ToString()
                txtObs.Text = RS!obs.Value.ToString()
                txtContaCtb.Text = RS!conta_ctb.Value.ToString()
                ' ativo, fornecedor and favorecido hold the 1 or 0 that Salvar writes, and VB
                ' converts them to the check boxes' Booleans.
                chkAtivo.Checked = RS!ativo.Value
                chkFornecedor.Checked = RS!fornecedor.Value
                chkFavorecido.Checked = RS!favorecido.Value
                ' associado is stored as text, S or N, so only an exact S checks the box.
                chkAssociado.Checked = (RS!associado.Value.ToString() = "S")
            End If
            RS.Close()
        End If
        ' Contacts come in id order, the order Salvar inserts them, so the list keeps its saved
        ' sequence; this query runs even when no supplier row matched.
        If ConsultarParametros("select nome, telefone, email from " & Tabela("fornecedor_contato") & " where id_fornecedor=? order by id", RS, id) Then
            Do While Not RS.EOF
                ' Name is the item text, and telephone and email are subitems 1 and 2, the column
                ' order Load creates and Salvar reads back.
                lvContatos.Items.Add(RS!nome.Value.ToString()).SubItems.AddRange(New String() {RS!telefone.Value.ToString(), RS!email.Value.ToString()})
                RS.MoveNext()
            Loop
            RS.Close()
        End If
    End Sub

    ''' <summary>
    ''' An empty code inserts a new supplier; otherwise that id is updated. The contacts listed
    ''' replace the ones saved before.
    ''' </summary>
    Sub Salvar()
        ' Only the name is required; every other field may be saved blank.
        Dim Mensagem As String = TestarCampos(New Control() {txtNome})
        If Mensagem.Length > 0 Then
            MsgBox(Mensagem, MsgBoxStyle.Exclamation, "Informação requerida")
            txtNome.Focus()
            Exit Sub
        End If
        ' Eleven values: the ten fields of campos in the same order, then the code; Val turns an
        ' empty code into 0, but only the UPDATE uses the code.
        Dim valores() As Object = {txtNome.Text, txtCnpj.Text, txtIe.Text, txtTelefone.Text, txtObs.Text, txtContaCtb.Text,
                                   If(chkAtivo.Checked, 1, 0), If(chkFornecedor.Checked, 1, 0), If(chkFavorecido.Checked, 1, 0), If(chkAssociado.Checked, "S", "N"), Val(txtCodigo.Text)}
        Dim campos As String = "nome=?, cnpj=?, ie=?, telefone=?, obs=?, conta_ctb=?, ativo=?, fornecedor=?, favorecido=?, associado=?"
        If txtCodigo.Text.Length > 0 Then
            If Not ExecutarParametros("UPDATE " & Tabela("fornecedor") & " SET " & campos & " WHERE id=?", valores) Then Exit Sub
            GravaRastreamento("Alterou Fornecedor " & txtCodigo.Text & " " & txtNome.Text)
        Else
            ' INSERT ... SET has no WHERE, so only the first ten values, without the code, are
            ' passed.
            If Not ExecutarParametros("INSERT INTO " & Tabela("fornecedor") & " SET " & campos, valores.Take(10).ToArray()) Then Exit Sub
            ' The new id fills the code box before the contacts are written, because each contact
            ' row needs it as id_fornecedor.
            txtCodigo.Text = Format(GetLastInsertID("fornecedor"), "00000")
            GravaRastreamento("Cadastrou Fornecedor " & txtCodigo.Text & " " & txtNome.Text)
        End If
        ' Contacts are replaced as a whole: all saved rows of this supplier are deleted, then
        ' every list item is inserted again, so list edits reach the table only here.
        ExecutarParametros("DELETE FROM " & Tabela("fornecedor_contato") & " WHERE id_fornecedor=?", CInt(txtCodigo.Text))
        For Each item As ListViewItem In lvContatos.Items
            ExecutarParametros("INSERT INTO " & Tabela("fornecedor_contato") & " (id_fornecedor, nome, telefone, email) VALUES (?, ?, ?, ?)",
                               CInt(txtCodigo.Text), item.Text, item.SubItems(1).Text, item.SubItems(2).Text)
        Next
        MsgBox("Registro salvo com sucesso.", MsgBoxStyle.Information, "Salvo.")
    End Sub

    Private Sub BtSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    Private Sub BtExcluir_Click(sender As System.Object, e As System.EventArgs) Handles btExcluir.Click
        ' Nothing happens without a loaded code, or when the user answers No.
        If txtCodigo.Text.Length > 0 Then
            If MsgBox("Deseja excluir o registro atual?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Atenção") = DialogResult.Yes Then
                ' The contacts are deleted only after the supplier delete reports success, and the
                ' form is cleared afterwards.
                If ExecutarParametros("DELETE FROM " & Tabela("fornecedor") & " WHERE id=?", CInt(txtCodigo.Text)) Then
                    ExecutarParametros("DELETE FROM " & Tabela("fornecedor_contato") & " WHERE id_fornecedor=?", CInt(txtCodigo.Text))
                    GravaRastreamento("Excluiu o Fornecedor " & txtCodigo.Text & " " & txtNome.Text)
                    LimparForm(Me)
                    MsgBox("Registro excluído com sucesso.", MsgBoxStyle.Information, "Concluído")
                End If
            End If
        End If
    End Sub

    Private Sub BtAdicionarContato_Click(sender As System.Object, e As System.EventArgs) Handles btAdicionarContato.Click
        ' Only the contact name is required; telephone and email may be blank.
        Dim Mensagem As String = TestarCampos(New Control() {txtContatoNome})
        If Mensagem.Length > 0 Then
            MsgBox(Mensagem, MsgBoxStyle.Exclamation, "Informação requerida")
            txtContatoNome.Focus()
            Exit Sub
        End If
        ' The contact goes into the list only; it reaches fornecedor_contato when Salvar runs.
        lvContatos.Items.Add(txtContatoNome.Text).SubItems.AddRange(New String() {txtContatoTelefone.Text, txtContatoEmail.Text})
        txtContatoNome.Text = ""
        txtContatoTelefone.Text = ""
        txtContatoEmail.Text = ""
    End Sub

    ''' <summary>
    ''' Removal changes the list only; Salvar's delete-and-reinsert makes it permanent.
    ''' </summary>
    Private Sub BtRemoverContato_Click(sender As System.Object, e As System.EventArgs) Handles btRemoverContato.Click
        For Each item As ListViewItem In lvContatos.SelectedItems
            item.Remove()
        Next
    End Sub

    ''' <summary>The account picked in the search (by id_pc_antigo) is stored as its printed code.</summary>
    Public Sub LocalizarConta(ByVal id As Double)
        Dim RS As New Recordset
        ' The box is cleared first, so an id with no matching row leaves no account; the printed
        ' code kept here is what frmContabilizacao.MontarPartidas reads from conta_ctb.
        txtContaCtb.Text = ""
        If ConsultarParametros("select conta_impressao from `" & strBD_PlanoContas & "`.`plano_contas` where id_pc_antigo=?", RS, id) Then
            If RS.RecordCount > 0 Then txtContaCtb.Text = RS!conta_impressao.Value.ToString()
            RS.Close()
        End If
    End Sub

    Private Sub BtPesqConta_Click(sender As System.Object, e As System.EventArgs) Handles btPesqConta.Click
        ' Only active accounts are offered, and the search calls LocalizarConta back by this name.
        PesquisarConta(Me, "LocalizarConta", "ativo=1")
    End Sub

    Private Sub BtLimparConta_Click(sender As System.Object, e As System.EventArgs) Handles btLimparConta.Click
        txtContaCtb.Text = ""
    End Sub

    Private Sub frmCadastroFornecedor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This column order fixes the subitem indexes used by Localizar, Salvar and the add
        ' button.
        lvContatos.Columns.Add("Contato", 200)
        lvContatos.Columns.Add("Telefone", 120)
        lvContatos.Columns.Add("Email", 180)
        ' Users with the read-only profile get save and delete disabled when the form loads.
        If usuario.perfil_menus = IdConsulta Then
            btSalvar.Enabled = False
            btExcluir.Enabled = False
        End If
    End Sub
End Class
End Namespace
