' Modulos.modPermissaoMenu: writes the main menu's tree into selteza.permissao_menu for the running
' system (classPrincipal.intIdSistema), so menu permissions (permissao_menu_det) can name its items.
Imports Financeiro.NET

Namespace Modulos

    Public Module modPermissaoMenu

        ''' <summary>
        ''' Records every item of menu (name, text, parent's name, position). Existing rows of the
        ''' system are brought up to date and missing ones added; forcar first removes the system's
        ''' rows, so the table holds exactly the current tree.
        ''' </summary>
        Public Sub GravaMenusSistema(menu As MenuStripEx, forcar As Boolean)
            If forcar Then
                ExecutarParametros("DELETE FROM `selteza`.`permissao_menu` WHERE `id_sistema` = ?", intIdSistema)
            End If
            GravarItens(menu.Items, "")
        End Sub

        Private Sub GravarItens(itens As ToolStripItemCollection, nomePai As String)
            Dim ordem As Integer = 0
            For Each item As ToolStripItem In itens
                ordem += 1
                If item.Name = "" Then Continue For
                ExecutarParametros("UPDATE `selteza`.`permissao_menu` SET `text` = ?, `parent_name` = ?, `ordem` = ? WHERE `id_sistema` = ? AND `name` = ?",
                                   item.Text, nomePai, ordem, intIdSistema, item.Name)
                ExecutarParametros("INSERT INTO `selteza`.`permissao_menu` (`id_sistema`, `name`, `text`, `parent_name`, `ordem`) " &
                                   "SELECT ?, ?, ?, ?, ? FROM DUAL WHERE NOT EXISTS " &
                                   "(SELECT 1 FROM `selteza`.`permissao_menu` WHERE `id_sistema` = ? AND `name` = ?)",
                                   intIdSistema, item.Name, item.Text, nomePai, ordem, intIdSistema, item.Name)
                If TypeOf item Is ToolStripDropDownItem Then
                    GravarItens(CType(item, ToolStripDropDownItem).DropDownItems, item.Name)
                End If
            Next
        End Sub

    End Module

End Namespace
