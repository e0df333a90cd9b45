Imports ADODB
Imports Modulos.classMySQL
Imports Modulos.classPrincipal

Namespace Apoio.UI
''' <summary>
''' A menu profile's rights (selteza.permissao_menu_det, id_permissao = usuarios.perfil_menus) over
''' the tree of the menu handed in: one row per item of the running system (intIdSistema), with
''' habilitado 1 or 0. frmPrincipal's confMenus hides and disables the items with 0 at login.
''' </summary>
Public Class frmCadastroPermissaoMenu

    ''' <summary>
    ''' The menu whose items become the tree. Each node's key is the item's Name, which is the same
    ''' string stored in the `name` column.
    ''' </summary>
    Private ReadOnly menuSistema As MenuStrip

    Public Sub New(menu As MenuStrip)
        InitializeComponent()
        menuSistema = menu
    End Sub

    ''' <summary>
    ''' Walks the menu recursively. Items without a Name, and separators, are skipped along with
    ''' everything under them, since there would be no key to store. Mnemonic marks are stripped, so
    ''' "&amp;Arquivo" shows as "Arquivo".
    ''' </summary>
    Private Sub CarregarItens(itens As ToolStripItemCollection, nos As TreeNodeCollection)
        For Each item As ToolStripItem In itens
            If item.Name = "" OrElse TypeOf item Is ToolStripSeparator Then Continue For
            Dim no As TreeNode = nos.Add(item.Name, item.Text.Replace("&", ""))
            ' A new node starts allowed. Setting Checked in code raises AfterCheck with action
            ' Unknown, which the handler ignores.
            no.Checked = True
            If TypeOf item Is ToolStripDropDownItem Then CarregarItens(CType(item, ToolStripDropDownItem).DropDownItems, no.Nodes)
        Next
    End Sub

    Private Function Nos(lista As TreeNodeCollection) As IEnumerable(Of TreeNode)
        ' Flattens the tree depth-first, with each parent before its children. For A with children
        ' A1 and A2, followed by B, it yields A, A1, A2, B. Novo, Localizar, Salvar and the check
        ' cascade all walk the tree through it.
        Return lista.Cast(Of TreeNode)().SelectMany(Function(n) {n}.Concat(Nos(n.Nodes)))
    End Function

    Private Sub BtFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub BtNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        txtPerfil.Text = ""
        For Each no As TreeNode In Nos(tvMenus.Nodes)
            no.Checked = True
        Next
        txtPerfil.Focus()
    End Sub

    Private Sub BtPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        Dim fPesquisa As New frmPesquisaSimples
        fPesquisa.p0TituloJanelaPesquisa = "Pesquisar Perfis"
        fPesquisa.p1FormOrigem = Me
        fPesquisa.p2MetodoOrigem = "Localizar"
        fPesquisa.p3Tabela = "`selteza`.`permissao_menu_det`"
        ' Only the profiles of the running system are listed.
        fPesquisa.p4CriterioOpcional = "`id_sistema` = " & intIdSistema
        fPesquisa.p6Colunas = New String(,) {{"Perfil", "D"}, {"Itens bloqueados", "D"}}
        ' Rows are grouped per profile, and the second column adds up the comparison `habilitado`
        ' = 0, which counts as 1 or 0. A profile with rows 0, 1, 0 lists 2 blocked items.
        fPesquisa.p7ColunasLista = New String() {"`id_permissao`", "SUM(`habilitado` = 0)"}
        fPesquisa.p8ColunasFiltro = New String() {"`id_permissao`"}
        fPesquisa.p10GroupBy = "`id_permissao`"
        fPesquisa.Show(Me)
    End Sub

    ''' <summary>Called back by name ("Localizar") with a profile: an item without a row stays allowed.</summary>
    Public Sub Localizar(ByVal perfil As Double)
        Dim RS As New Recordset
        txtPerfil.Text = perfil.ToString()
        ' Resetting first keeps the unchecks of the previously loaded profile from carrying over.
        For Each no As TreeNode In Nos(tvMenus.Nodes)
            no.Checked = True
        Next
        If ConsultarParametros("select `name`, `habilitado` from `selteza`.`permissao_menu_det` where `id_sistema`=? and `id_permissao`=? order by `id_detalhe`", RS, intIdSistema, perfil) Then
            Do While Not RS.EOF
                ' Find, searching all children, matches the key at any depth. A stored name that
                ' is no longer in the menu matches nothing and is ignored.
                For Each no As TreeNode In tvMenus.Nodes.Find(RS!name.Value.ToString(), True)
                    ' This is a change made in code, so it does not cascade. Each child takes its
                    ' own row's value.
                    no.Checked = (RS!habilitado.Value <> 0)
                Next
                RS.MoveNext()
            Loop
            RS.Close()
        End If
    End Sub

    ''' <summary>The profile's rows are replaced by one row per menu item.</summary>
    Sub Salvar()
        Dim Mensagem As String = TestarCampos(New Control() {txtPerfil})
        If Mensagem.Length > 0 Then
            MsgBox(Mensagem, MsgBoxStyle.Exclamation, "Informação requerida")
            txtPerfil.Focus()
            Exit Sub
        End If
        Dim perfil As Integer = CInt(txtPerfil.Text)
        ' The old rows go first. If the delete fails, nothing is inserted.
        If Not ExecutarParametros("DELETE FROM `selteza`.`permissao_menu_det` WHERE `id_sistema`=? AND `id_permissao`=?", intIdSistema, perfil) Then Exit Sub
        ' Every node gets a row, checked ones with 1 and unchecked ones with 0.
        For Each no As TreeNode In Nos(tvMenus.Nodes)
            ExecutarParametros("INSERT INTO `selteza`.`permissao_menu_det` (`id_sistema`, `id_permissao`, `name`, `habilitado`) VALUES (?, ?, ?, ?)",
                               intIdSistema, perfil, no.Name, If(no.Checked, 1, 0))
        Next
        GravaRastreamento("Alterou Permissão de Menus do perfil " & perfil)
        MsgBox("Registro salvo com sucesso.", MsgBoxStyle.Information, "Salvo.")
    End Sub

    Private Sub BtSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    Private Sub BtExcluir_Click(sender As System.Object, e As System.EventArgs) Handles btExcluir.Click
        If txtPerfil.Text.Length > 0 Then
            If MsgBox("Deseja excluir o registro atual?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Atenção") = DialogResult.Yes Then
                ' Removes every row of this profile for the running system. The form is then reset
                ' as if New had been pressed.
                If ExecutarParametros("DELETE FROM `selteza`.`permissao_menu_det` WHERE `id_sistema`=? AND `id_permissao`=?", intIdSistema, CInt(txtPerfil.Text)) Then
                    GravaRastreamento("Excluiu a Permissão de Menus do perfil " & txtPerfil.Text)
                    BtNovo_Click(sender, e)
                    MsgBox("Registro excluído com sucesso.", MsgBoxStyle.Information, "Concluído")
                End If
            End If
        End If
    End Sub

    ''' <summary>Checking or unchecking an item does the same to the items under it.</summary>
    Private Sub tvMenus_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles tvMenus.AfterCheck
        ' Changes made in code (New, Localizar and this loop itself) come with action Unknown.
        ' Exiting on them keeps the cascade to user clicks and stops each child's change from
        ' cascading again.
        If e.Action = TreeViewAction.Unknown Then Exit Sub
        For Each no As TreeNode In Nos(e.Node.Nodes)
            ' The whole subtree follows, not only direct children. A parent is never changed by
            ' its children.
            no.Checked = e.Node.Checked
        Next
    End Sub

    Private Sub txtPerfil_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPerfil.KeyPress
        SomenteInteger(e.KeyChar, txtPerfil, False)
    End Sub

    Private Sub frmCadastroPermissaoMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The tree is built on Load, so the menu handed to the constructor must already hold its
        ' items.
        CarregarItens(menuSistema.Items, tvMenus.Nodes)
    End Sub
End Class
End Namespace
