Imports ADODB
Imports Modulos.classMySQL
Imports Modulos.classPrincipal

Namespace Apoio.UI
''' <summary>
''' The configuration rows (configuracoes of the connection's database) that GetConfig reads and
''' SetConfig writes: name, type, value, default value, description and group.
''' </summary>
Public Class frmConfiguracoes

    Private ReadOnly colunas(,) As String = {{"Código", "D"}, {"Nome", "E"}, {"Valor", "E"}, {"Grupo", "E"}, {"Descrição", "E"}}
    ''' <summary>
    ''' The padded id comes first because the search window reads the first column as the id.
    ''' </summary>
    Private ReadOnly colunasLista() As String = {"CONVERT(LPAD(`id`, 5, '0') USING utf8) AS `id`", "`nome`", "`valor`", "`grupo`", "`descricao`"}
    ''' <summary>
    ''' The code is not searchable; the filter matches name, value, group and description.
    ''' </summary>
    Private ReadOnly colunasFiltro() As String = {"`nome`", "`valor`", "`grupo`", "`descricao`"}

    Private Sub BtFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub BtNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        LimparForm(Me)
        ' A new configuration starts with type "String".
        txtTipo.Text = "String"
        txtNome.Focus()
    End Sub

    Private Sub BtPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        Dim fPesquisa As New frmPesquisaSimples
        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Configurações"
        fPesquisa.p1FormOrigem = Me
        fPesquisa.p2MetodoOrigem = "Localizar"
        fPesquisa.p3Tabela = "`configuracoes`"
        ' Listed by group, then name.
        fPesquisa.p5OrdemListagem = "`grupo`, `nome`"
        fPesquisa.p6Colunas = colunas
        fPesquisa.p7ColunasLista = colunasLista
        fPesquisa.p8ColunasFiltro = colunasFiltro
        fPesquisa.Show(Me)
    End Sub

    ''' <summary>Called back by name ("Localizar") from the search window.</summary>
    Public Sub Localizar(ByVal id As Double)
        Dim RS As New Recordset
        LimparForm(Me)
        If ConsultarParametros("select * from `configuracoes` where id=?", RS, id) Then
            If RS.RecordCount > 0 Then
                txtCodigo.Text = Format(id, "00000")
                txtNome.Text = RS!nome.Value.ToString()
                txtTipo.Text = RS!tipo.Value.ToString()
                txtValor.Text = RS!valor.Value.ToString()
                txtValorPadrao.Text = RS!valor_padrao.Value.ToString()
                txtDescricao.Text = RS!descricao.Value.ToString()
                txtGrupo.Text = RS!grupo.Value.ToString()
            End If
            RS.Close()
        End If
    End Sub

    ''' <summary>An empty code inserts a new configuration; otherwise that id is updated.</summary>
    Sub Salvar()
        Dim Mensagem As String = TestarCampos(New Control() {txtNome})
        If Mensagem.Length > 0 Then
            MsgBox(Mensagem, MsgBoxStyle.Exclamation, "Informação requerida")
            txtNome.Focus()
            Exit Sub
        End If
        ' An empty value becomes Nothing, which is sent as NULL, while the other texts are stored
        ' even when empty. id_usuario records the current user. The trailing code value is used
        ' only by the UPDATE.
        Dim valores() As Object = {Trim(txtNome.Text), txtTipo.Text, If(txtValor.Text = "", Nothing, txtValor.Text), txtValorPadrao.Text, txtDescricao.Text, txtGrupo.Text, usuario.id, Val(txtCodigo.Text)}
        Dim campos As String = "nome=?, tipo=?, valor=?, valor_padrao=?, descricao=?, grupo=?, id_usuario=?"
        If txtCodigo.Text.Length > 0 Then
            If Not ExecutarParametros("UPDATE `configuracoes` SET " & campos & " WHERE id=?", valores) Then Exit Sub
            GravaRastreamento("Alterou Configuração " & txtNome.Text)
        Else
            ' Take(7) drops the id, so the seven values match the seven ? marks.
            If Not ExecutarParametros("INSERT INTO `configuracoes` SET " & campos, valores.Take(7).ToArray()) Then Exit Sub
            ' Showing the new id makes the next save an UPDATE.
            txtCodigo.Text = Format(GetLastInsertID("configuracoes"), "00000")
            GravaRastreamento("Cadastrou Configuração " & txtNome.Text)
        End If
        MsgBox("Registro salvo com sucesso.", MsgBoxStyle.Information, "Salvo.")
    End Sub

    Private Sub BtSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    Private Sub BtExcluir_Click(sender As System.Object, e As System.EventArgs) Handles btExcluir.Click
        ExcluirCadastro(Me, txtCodigo.Text, "`configuracoes`", "Excluiu a Configuração " & txtNome.Text)
    End Sub
End Class
End Namespace
