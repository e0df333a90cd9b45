' Financeiro.NET.frmRastreamento: lists the audit trail that GravaRastreamento writes (table
' rastreamento) for a period and, when one is chosen, a user: date, user, description, computer,
' version. The description and the computer are read with the key the other readers of the table
' DECODE with (classPrincipal.CHAVE_RASTREAMENTO).
Imports Modulos

Namespace Financeiro.NET

    Public Class frmRastreamento
        Inherits Form

        ''' <summary>
        ''' First combo item. While it is selected, Pesquisar adds no user filter.
        ''' </summary>
        Private Const TODOS As String = "(Todos)"

        Friend dtpInicial As DateTimePicker
        Friend dtpFinal As DateTimePicker
        Friend cmbUsuario As ComboBox
        ''' <summary>
        ''' WithEvents is needed for the Handles clause on btPesquisar_Click.
        ''' </summary>
        Friend WithEvents btPesquisar As Button
        Friend lvRastreamento As ListView

        Public Sub New()
            Me.Text = "Rastreamento das Operações"
            Me.StartPosition = FormStartPosition.CenterParent
            Me.ClientSize = New Size(760, 420)

            Dim lblPeriodo As New Label With {.Text = "Período:", .Location = New Point(12, 16), .AutoSize = True}
            dtpInicial = New DateTimePicker With {.Name = "dtpInicial", .Format = DateTimePickerFormat.Short, .Location = New Point(72, 12), .Width = 110}
            Dim lblAte As New Label With {.Text = "até", .Location = New Point(190, 16), .AutoSize = True}
            dtpFinal = New DateTimePicker With {.Name = "dtpFinal", .Format = DateTimePickerFormat.Short, .Location = New Point(220, 12), .Width = 110}
            Dim lblUsuario As New Label With {.Text = "Usuário:", .Location = New Point(346, 16), .AutoSize = True}
            cmbUsuario = New ComboBox With {.Name = "cmbUsuario", .DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(406, 12), .Width = 160}
            btPesquisar = New Button With {.Text = "Pesquisar", .Location = New Point(580, 11), .Width = 90}
            lvRastreamento = New ListView With {.Name = "lvRastreamento", .View = View.Details, .FullRowSelect = True, .GridLines = True, .MultiSelect = False,
                                                 .Location = New Point(12, 44), .Size = New Size(736, 364),
                                                 .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right}
            lvRastreamento.Columns.Add("Data", 130)
            lvRastreamento.Columns.Add("Usuário", 90)
            lvRastreamento.Columns.Add("Descrição", 300)
            lvRastreamento.Columns.Add("Computador", 120)
            lvRastreamento.Columns.Add("Versão", 80)
            Me.Controls.AddRange(New Control() {lblPeriodo, dtpInicial, lblAte, dtpFinal, lblUsuario, cmbUsuario, btPesquisar, lvRastreamento})
            ' Pressing Enter anywhere on the form runs the search.
            Me.AcceptButton = btPesquisar
        End Sub

        Private Sub frmRastreamento_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            ' Both ends start at today, so the first search shows only today's rows.
            dtpInicial.Value = Today
            dtpFinal.Value = Today
            cmbUsuario.Items.Add(TODOS)
            Dim rs As New ADODB.Recordset
            If ConsultarParametros("SELECT `login` FROM `selteza`.`usuarios` ORDER BY `login`", rs) Then
                Do While Not rs.EOF
                    cmbUsuario.Items.Add(rs.Fields("login").Value.ToString)
                    rs.MoveNext()
                Loop
                rs.Close()
            End If
            cmbUsuario.SelectedIndex = 0
            Pesquisar()
        End Sub

        Private Sub btPesquisar_Click(sender As Object, e As EventArgs) Handles btPesquisar.Click
            Pesquisar()
        End Sub

        ''' <summary>The rows from the first day's start to the last day's end, oldest first.</summary>
        Private Sub Pesquisar()
            ' The list is cleared first, so a failed query leaves it empty rather than showing
            ' stale rows.
            lvRastreamento.Items.Clear()
            ' The two DECODE placeholders come before the date placeholders, and the values list
            ' below must keep that order.
            Dim strSQL As String = "SELECT `data`, DECODE(`descricao`, ?) AS descr, `login_usuario`, CONVERT(DECODE(`nome_computador`, ?) USING utf8) AS nome_computador, `versao` " &
                                   "FROM `rastreamento` WHERE `data` >= ? AND `data` < ?"
            ' The end bound is the day after the final date, compared with <, so the whole final
            ' day is included. For example, 05/03 to 05/03 gives data >= 05/03 00:00 and data <
            ' 06/03 00:00. A start after the end returns no rows.
            Dim valores As New List(Of Object) From {CHAVE_RASTREAMENTO, CHAVE_RASTREAMENTO, dtpInicial.Value.Date, dtpFinal.Value.Date.AddDays(1)}
            If cmbUsuario.Text <> TODOS Then
                strSQL &= " AND `login_usuario` = ?"
                valores.Add(cmbUsuario.Text)
            End If
            ' Rows with the same timestamp are ordered by id.
            strSQL &= " ORDER BY `data`, `id`"

            Dim rs As New ADODB.Recordset
            If ConsultarParametros(strSQL, rs, valores.ToArray()) Then
                Do While Not rs.EOF
                    ' The timestamp is shown to the second, day first.
                    Dim itmX As ListViewItem = lvRastreamento.Items.Add(Format(rs.Fields("data").Value, "dd/MM/yyyy HH:mm:ss"))
                    itmX.SubItems.Add(rs.Fields("login_usuario").Value.ToString)
                    ' descr is selected without CONVERT, so it arrives as bytes and is turned into
                    ' text here. nome_computador is converted in the SQL and only needs ToString.
                    itmX.SubItems.Add(GetStringFromByteArray(rs.Fields("descr").Value))
                    itmX.SubItems.Add(rs.Fields("nome_computador").Value.ToString)
                    itmX.SubItems.Add(rs.Fields("versao").Value.ToString)
                    rs.MoveNext()
                Loop
                rs.Close()
            End If
        End Sub
    End Class

End Namespace
