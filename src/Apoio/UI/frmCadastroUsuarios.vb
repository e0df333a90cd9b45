Imports ADODB
Imports Modulos.classMySQL
Imports Modulos.classPrincipal

Namespace Apoio.UI
''' <summary>
''' The users (selteza.usuarios) that frmLogin checks: login, password, name, menu profile
''' (perfil_menus, the id_permissao of selteza.permissao_menu_det) and ativo 'S'/'N'.
''' </summary>
Public Class frmCadastroUsuarios

    ''' <summary>
    ''' Headers with alignment for the search window: D right, E left, C centre. They pair by
    ''' position with colunasLista.
    ''' </summary>
    Private ReadOnly colunas(,) As String = {{"Código", "D"}, {"Login", "E"}, {"Nome", "E"}, {"Perfil", "D"}, {"Ativo", "C"}}
    ''' <summary>
    ''' The first expression is the id that the search window hands back. It is zero-padded to five
    ''' digits and converted so it comes back as text; id 42 lists as "00042".
    ''' </summary>
    Private ReadOnly colunasLista() As String = {"CONVERT(LPAD(`id`, 5, '0') USING utf8) AS `id`", "`login`", "`nome`", "`perfil_menus`", "`ativo`"}
    ''' <summary>
    ''' The filter text is matched against the padded code, the login and the name.
    ''' </summary>
    Private ReadOnly colunasFiltro() As String = {"CONVERT(LPAD(`id`, 5, '0') USING utf8)", "`login`", "`nome`"}

    Private Sub BtFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub BtNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        LimparForm(Me)
        ' A new user starts active with profile 0.
        chkAtivo.Checked = True
        txtPerfil.Text = "0"
        txtNome.Focus()
    End Sub

    Private Sub BtPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        Dim fPesquisa As New frmPesquisaSimples
        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Usuários"
        fPesquisa.p1FormOrigem = Me
        fPesquisa.p2MetodoOrigem = "Localizar"
        fPesquisa.p3Tabela = "`selteza`.`usuarios`"
        fPesquisa.p5OrdemListagem = "`login`"
        fPesquisa.p6Colunas = colunas
        fPesquisa.p7ColunasLista = colunasLista
        fPesquisa.p8ColunasFiltro = colunasFiltro
        fPesquisa.Show(Me)
    End Sub

    ''' <summary>Called back by name ("Localizar") from the search window.</summary>
    Public Sub Localizar(ByVal id As Double)
        Dim RS As New Recordset
        LimparForm(Me)
        If ConsultarParametros("select * from `selteza`.`usuarios` where id=?", RS, id) Then
            ' RecordCount is the real count because of the static client cursor. With no row, the
            ' form stays cleared.
            If RS.RecordCount > 0 Then
                ' A filled code marks the form as editing an existing user, which Salvar relies on
                ' to choose UPDATE.
                txtCodigo.Text = Format(id, "00000")
                txtNome.Text = RS!nome.Value.ToString()
                txtLogin.Text = RS!login.Value.ToString()
                txtSenha.Text = RS!senha.Value.ToString()
                txtPerfil.Text = RS!perfil_menus.Value.ToString()
                ' ativo is stored as 'S' or 'N'; anything else reads as inactive.
                chkAtivo.Checked = (RS!ativo.Value.ToString() = "S")
            End If
            RS.Close()
        End If
    End Sub

    ''' <summary>An empty code inserts a new user; otherwise that id is updated.</summary>
    Sub Salvar()
        Dim Mensagem As String = TestarCampos(New Control() {txtNome, txtLogin, txtSenha})
        If Mensagem.Length > 0 Then
            MsgBox(Mensagem, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If
        ' Values follow the order of the ? marks in campos, with the id last for the UPDATE's
        ' WHERE. Val turns an empty profile into 0, and Val("00042") gives 42.
        Dim valores() As Object = {txtNome.Text, Trim(txtLogin.Text), txtSenha.Text, CInt(Val(txtPerfil.Text)), If(chkAtivo.Checked, "S", "N"), Val(txtCodigo.Text)}
        Dim campos As String = "nome=?, login=?, senha=?, perfil_menus=?, ativo=?"
        If txtCodigo.Text.Length > 0 Then
            If Not ExecutarParametros("UPDATE `selteza`.`usuarios` SET " & campos & " WHERE id=?", valores) Then Exit Sub
            GravaRastreamento("Alterou Usuário " & txtLogin.Text)
        Else
            ' Take(5) drops the id, so the five values match the five ? marks.
            If Not ExecutarParametros("INSERT INTO `selteza`.`usuarios` SET " & campos, valores.Take(5).ToArray()) Then Exit Sub
            ' Showing the new id makes the next save an UPDATE instead of a second INSERT.
            txtCodigo.Text = Format(GetLastInsertID("usuarios"), "00000")
            GravaRastreamento("Cadastrou Usuário " & txtLogin.Text)
        End If
        MsgBox("Registro salvo com sucesso.", MsgBoxStyle.Information, "Salvo.")
    End Sub

    Private Sub BtSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    Private Sub BtExcluir_Click(sender As System.Object, e As System.EventArgs) Handles btExcluir.Click
        ExcluirCadastro(Me, txtCodigo.Text, "`selteza`.`usuarios`", "Excluiu o Usuário " & txtLogin.Text)
    End Sub

    Private Sub txtPerfil_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPerfil.KeyPress
        SomenteInteger(e.KeyChar, txtPerfil, False)
    End Sub
End Class
End Namespace
