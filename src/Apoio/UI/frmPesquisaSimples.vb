' Apoio.UI.frmPesquisaSimples: the generic search window. The caller names the table (p3), the
' fixed criterion (p4), the order (p5), the column headers with their alignment D/E/C (p6), the
' select expressions, the first giving the id (p7), the searchable expressions (p8) and the
' grouping (p10). Choosing a row calls the origin form's method p2 by name with the id (As Double).
Imports Modulos

Namespace Apoio.UI

    ''' <summary>
    ''' The caller sets the p fields and then calls Show. Load builds the columns and runs the first
    ''' search, Pesquisar fills the list from MontarSql, and Selecionar closes the window and calls
    ''' the origin back.
    ''' </summary>
    Public Class frmPesquisaSimples
        Inherits Form

        Public p0TituloJanelaPesquisa As String = "Pesquisar"
        Public p1FormOrigem As Form
        Public p2MetodoOrigem As String = ""
        Public p3Tabela As String = ""
        Public p4CriterioOpcional As String = ""
        Public p5OrdemListagem As String = ""
        Public p6Colunas(,) As String
        Public p7ColunasLista() As String
        Public p8ColunasFiltro() As String
        ''' <summary>
        ''' When False, choosing a row only closes the window.
        ''' </summary>
        Public p9RetornarResultado As Boolean = True
        Public p10GroupBy As String = ""

        Friend WithEvents txtFiltro As TextBox
        Friend WithEvents btPesquisar As Button
        Friend WithEvents lvResultado As ListView
        Friend WithEvents btSelecionar As Button
        Friend WithEvents btFechar As Button
        Private lblTotal As Label

        Public Sub New()
            Me.Text = "Pesquisar"
            Me.ClientSize = New Size(760, 460)
            Me.StartPosition = FormStartPosition.CenterParent
            Me.KeyPreview = True

            txtFiltro = New TextBox With {.Location = New Point(8, 10), .Width = 620, .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right}
            btPesquisar = New Button With {.Text = "Pesquisar", .Location = New Point(636, 8), .Width = 116, .Anchor = AnchorStyles.Top Or AnchorStyles.Right}
            lvResultado = New ListView With {.View = View.Details, .FullRowSelect = True, .MultiSelect = False, .HideSelection = False, .GridLines = True,
                                             .Location = New Point(8, 40), .Size = New Size(744, 372),
                                             .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right}
            lblTotal = New Label With {.Location = New Point(8, 424), .AutoSize = True, .Anchor = AnchorStyles.Bottom Or AnchorStyles.Left}
            btSelecionar = New Button With {.Text = "Selecionar", .Location = New Point(554, 420), .Width = 96, .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right}
            btFechar = New Button With {.Text = "Fechar", .Location = New Point(656, 420), .Width = 96, .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right}
            Me.Controls.AddRange(New Control() {txtFiltro, btPesquisar, lvResultado, lblTotal, btSelecionar, btFechar})
            ' Enter in the filter box searches, and Esc closes.
            Me.AcceptButton = btPesquisar
            Me.CancelButton = btFechar
        End Sub

        Private Sub frmPesquisaSimples_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            Me.Text = p0TituloJanelaPesquisa
            lvResultado.Columns.Clear()
            If p6Colunas IsNot Nothing Then
                ' GetUpperBound(0) is the last header row, so five headers give 0 to 4. Every
                ' column is 120 wide. The letter is upper-cased, and any letter other than D or C
                ' aligns left.
                For i As Integer = 0 To p6Colunas.GetUpperBound(0)
                    Dim alinhamento As HorizontalAlignment = HorizontalAlignment.Left
                    Select Case UCase(p6Colunas(i, 1))
                        Case "D" : alinhamento = HorizontalAlignment.Right
                        Case "C" : alinhamento = HorizontalAlignment.Center
                    End Select
                    lvResultado.Columns.Add(p6Colunas(i, 0), 120, alinhamento)
                Next
            End If
            ' The first search runs with an empty filter, listing every row that meets p4.
            Pesquisar()
        End Sub

        ''' <summary>The SELECT the window runs; the filter text goes in as one parameter per searchable column.</summary>
        Friend Function MontarSql(filtro As String, ByRef valores As List(Of Object)) As String
            ' The table, select expressions, criterion, grouping and order are pasted in as SQL
            ' text; only the filter text becomes parameters.
            Dim sql As String = "SELECT " & String.Join(", ", p7ColunasLista) & " FROM " & p3Tabela
            Dim condicoes As New List(Of String)
            valores = New List(Of Object)
            ' Parentheses keep an OR inside the criterion from escaping the AND that joins it to
            ' the filter.
            If Trim(p4CriterioOpcional) <> "" Then condicoes.Add("(" & p4CriterioOpcional & ")")
            If Trim(filtro) <> "" AndAlso p8ColunasFiltro IsNot Nothing AndAlso p8ColunasFiltro.Length > 0 Then
                Dim partes As New List(Of String)
                For Each coluna As String In p8ColunasFiltro
                    partes.Add(coluna & " LIKE ?")
                    ' One copy of the value per column, one for each ?. With filter " ana " on
                    ' login and nome this gives "(`login` LIKE ? OR `nome` LIKE ?)" with "%ana%"
                    ' twice.
                    valores.Add("%" & Trim(filtro) & "%")
                Next
                condicoes.Add("(" & String.Join(" OR ", partes) & ")")
            End If
            ' For the permission search on system 3, this gives "SELECT `id_permissao`,
            ' SUM(`habilitado` = 0) FROM `selteza`.`permissao_menu_det` WHERE (`id_sistema` = 3)
            ' GROUP BY `id_permissao`".
            If condicoes.Count > 0 Then sql &= " WHERE " & String.Join(" AND ", condicoes)
            If Trim(p10GroupBy) <> "" Then sql &= " GROUP BY " & p10GroupBy
            ' ORDER BY is appended after GROUP BY, the order SQL requires.
            If Trim(p5OrdemListagem) <> "" Then sql &= " ORDER BY " & p5OrdemListagem
            Return sql
        End Function

        Private Sub Pesquisar()
            Dim valores As List(Of Object) = Nothing
            Dim sql As String = MontarSql(txtFiltro.Text, valores)
            Dim rs As New ADODB.Recordset

            lvResultado.BeginUpdate()
            lvResultado.Items.Clear()
            If classMySQL.ConsultarParametros(sql, rs, valores.ToArray()) Then
                ' At least one column is filled, so without headers only the first field shows.
                ' Fields beyond the headers are dropped, and headers beyond the fields stay blank.
                Dim colunas As Integer = Math.Max(1, lvResultado.Columns.Count)
                Do While Not rs.EOF
                    ' The first field becomes the item text, which Selecionar reads as the id.
                    Dim item As ListViewItem = lvResultado.Items.Add(Texto(rs.Fields(0).Value))
                    For i As Integer = 1 To Math.Min(colunas, rs.Fields.Count) - 1
                        item.SubItems.Add(Texto(rs.Fields(i).Value))
                    Next
                    rs.MoveNext()
                Loop
                rs.Close()
            End If
            lvResultado.EndUpdate()
            lblTotal.Text = lvResultado.Items.Count & " registro(s)"
            ' Pre-selecting the first row lets Selecionar work without a click.
            If lvResultado.Items.Count > 0 Then lvResultado.Items(0).Selected = True
        End Sub

        Private Shared Function Texto(valor As Object) As String
            If valor Is Nothing OrElse IsDBNull(valor) Then Return ""
            If TypeOf valor Is Date Then Return Format(valor, "dd/MM/yyyy")
            ' Byte arrays, such as text returned as binary, are decoded as UTF-8.
            If TypeOf valor Is Byte() Then Return System.Text.Encoding.UTF8.GetString(CType(valor, Byte()))
            Return valor.ToString
        End Function

        ''' <summary>Hands the chosen row's id to the origin form's method and closes.</summary>
        Private Sub Selecionar()
            If lvResultado.SelectedItems.Count = 0 Then Exit Sub
            ' Val reads the leading digits, so "00042" gives 42 and a non-numeric first column
            ' gives 0.
            Dim id As Double = Val(lvResultado.SelectedItems(0).Text)
            ' The window closes before the callback, so the origin's method runs with the search
            ' already gone.
            Me.Close()
            If p9RetornarResultado AndAlso p1FormOrigem IsNot Nothing AndAlso p2MetodoOrigem <> "" Then
                ' CallByName binds late: the origin needs a public method of that name taking one
                ' argument, as both Localizar methods take a Double.
                CallByName(p1FormOrigem, p2MetodoOrigem, CallType.Method, id)
            End If
        End Sub

        Private Sub btPesquisar_Click(sender As Object, e As EventArgs) Handles btPesquisar.Click
            Pesquisar()
            lvResultado.Focus()
        End Sub

        Private Sub btSelecionar_Click(sender As Object, e As EventArgs) Handles btSelecionar.Click
            Selecionar()
        End Sub

        Private Sub lvResultado_DoubleClick(sender As Object, e As EventArgs) Handles lvResultado.DoubleClick
            Selecionar()
        End Sub

        Private Sub lvResultado_KeyDown(sender As Object, e As KeyEventArgs) Handles lvResultado.KeyDown
            ' Enter on the list chooses the row.
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                Selecionar()
            End If
        End Sub

        Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
            Me.Close()
        End Sub
    End Class

End Namespace
