' Part of the receivable-posting form that keeps three working lists: due dates in lvItemVenc,
' cost-center splits in lvItemCentroCusto, and the files attached to a posting in lvArquivos,
' which are stored under C:\NF\IdLanc plus the posting code. Adding to either value list follows
' the same path: validate the input boxes, reject a duplicate key, append a row, re-sum the list
' into its total box and reset the value box to "0,00". Double-clicking a row removes it and
' re-sums the same way. Cost centers are resolved against the centro_custo table, either by
' numeric id or by a masked string code that FormatConta builds. The navigation, contabilização
' and receipt buttons all key off txtCodigoPrincipal, and posting lookups go through
' LocalizarLanctoReceber.
Imports Apoio.UI
Imports Modulos
Namespace Financeiro.NET
Partial Public Class frmLanctoReceber
    Inherits System.Windows.Forms.Form

#Region " Métodos Privados "

    ''' <summary>
    '''     Método resonsável por fazer a adição de um novo vencimento ao ListView
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AdicionarVenc()
        ' Adds one due date, whose amount is typed in txtValorVenc, for the date in
        ' dtpDataVencimento. Rows hold text only, so the total is always rebuilt from the row
        ' texts rather than kept as a number.
        Dim lvItem As ListViewItem = New ListViewItem
        Dim oControl() As System.Windows.Forms.Control = New System.Windows.Forms.Control() {txtValorVenc}
        ' A non-empty return from TestarCampos is shown as the message and nothing is added.
        Dim sRet As String = classPrincipal.TestarCampos(oControl)
        If sRet.Length > 0 Then
            MsgBox(sRet, MsgBoxStyle.Exclamation, "Informação requerida")
        Else
            ' The zero test compares the formatted text exactly, so only the comma-decimal form
            ' "0,00" is caught here.
            If txtValorVenc.Text = "0,00" Then
                MsgBox("Digite o valor Do vencimento!", MsgBoxStyle.Exclamation)
                txtValorVenc.Focus()
                Exit Sub
            End If

            Dim i As Integer
            ' Dates are unique per list: if the first column already holds the same date text, the
            ' value is cleared and the row is silently not added.
            For i = 0 To lvItemVenc.Items.Count - 1
                If lvItemVenc.Items(i).SubItems(0).Text = dtpDataVencimento.Text Then
                    txtValorVenc.Text = "0,00"
                    dtpDataVencimento.Select()
                    Exit Sub
                End If
            Next

            ' Row layout is column 0 for the date, column 1 for the document number and column 2
            ' for the value; TotalizarVenc reads column 2.
            lvItem = lvItemVenc.Items.Add(dtpDataVencimento.Text, 0)
            lvItem.SubItems.Add(txtNumeroDocumento.Text)
            lvItem.SubItems.Add(txtValorVenc.Text)
            TotalizarVenc()
            txtValorVenc.Text = "0,00"
            dtpDataVencimento.Select()
        End If
    End Sub

    Private Sub TotalizarVenc()
        ' Starts from "0,00" and re-sums every row, so the result stays correct after both adds
        ' and removals. Example: rows "100,00" and "50,50" give "150,50".
        txtValorTotVenc.Text = "0,00"
        'Acerta os valores
        Dim vv, vc, vl As Double
        Dim i As Integer
        ' Faz o somatório dos valores e atribui ao txtvalortotal
        For i = 0 To lvItemVenc.Items.Count - 1
            vv = lvItemVenc.Items.Item(i).SubItems(2).Text
            ' The text total and the Double are added numerically through implicit conversion
            ' under the current culture, and the sum is re-formatted with two decimals after each
            ' row.
            txtValorTotVenc.Text = Format(txtValorTotVenc.Text + vv, "standard")
        Next i
        ' The check runs only when a positive cost total exists. It only warns and never blocks,
        ' so an over-allocated set of due dates is still kept.
        If txtValorTotCusto.Text > 0 Then
            vc = txtValorTotCusto.Text
            vl = txtValorTotVenc.Text
            ' A sum equal to or below the cost total stays silent. Example: cost 100,00 with due
            ' dates summing to 120,00 warns.
            If vc < vl Then
                MsgBox("Valor do vencimento maior que o valor do Custo, Verifique!", MsgBoxStyle.Exclamation)
            Else
            End If
        Else

        End If
    End Sub

#End Region

#Region " Centro de Custo "

    Private Sub txtCodigoStringCentroCusto_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoStringCentroCusto.KeyDown
        ' Enter with text present formats the typed code with the configured mask and looks it up
        ' by string code; F3 opens the search without any filter.
        If e.KeyCode = Keys.Enter And txtCodigoStringCentroCusto.Text.Length > 0 Then
            Dim mascara As String = classPrincipal.GetConfig("conta.Mascaracentro", Nothing, "", "")
            txtCodigoStringCentroCusto.Text = FormatConta(txtCodigoStringCentroCusto.Text, mascara)
            LocalizarCentroCustoString(txtCodigoStringCentroCusto.Text)
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisarCentroCusto(Me, "LocalizarCentroCusto", "")
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds a digit-only account code with the dots from the mask. i walks the code and j walks
    ''' the mask. When the mask holds a dot at j, a dot plus the current code character are emitted
    ''' and j skips two positions; otherwise the character must be an ASCII digit (48 to 57) or the
    ''' result is "". Example: code "1201" with mask "9.9.99" gives "1.2.01".
    ''' </summary>
    Public Function FormatConta(ByVal Conta, ByVal mascara_conta) As String
        Dim Conta2 As String
        Dim i, j As Integer
        ' Percorre a Cadeia de Caracteres 
        If Trim(Conta) <> "" And Trim(Mid(Conta, 5, 1)) <> "." Then
            Conta2 = ""
            ' A variável j será utilizada para percorrer
            ' a mascara da máscara 
            j = 1
            For i = 1 To Len(Conta)
                If Trim(Mid(mascara_conta, j, 1)) = "." Then
                    Conta2 = Conta2 + "." + Mid(Conta, i, 1)
                    j = j + 2
                Else
                    ' Monta a conta com formatação sem os pontos
                    If Asc(Trim(Mid(Conta, i, 1))) >= 48 And Asc(Trim(Mid(Conta, i, 1))) <= 57 Then
                        Conta2 = Conta2 + Mid(Conta, i, 1)
                        j = j + 1
                    Else
                        FormatConta = ""
                        Exit Function
                    End If
                End If
            Next
            ' The code is sent back in its dotted form.
            Conta2 = Trim(Conta2)
            ' Retorna a conta em formato de String
            FormatConta = Conta2
        Else
            FormatConta = Conta
        End If

    End Function
    ''' <summary>
    ''' Looks up an active, analytic cost center by numeric id. The three fields are cleared first,
    ''' so an id that is not found leaves them blank. The id is shown padded to five digits, e.g. 42
    ''' becomes "00042".
    ''' </summary>
    Public Sub LocalizarCentroCusto(ByVal id As Double)
        Dim SQL As String
        SQL = "Select * from centro_custo where id=" & id & " And ativo=1 And analitico=1"

        Dim rs As ADODB.Recordset = New ADODB.Recordset
        txtCodigoCentroCusto.Text = ""
        txtCodigoStringCentroCusto.Text = ""
        txtDescrCentroCusto.Text = ""
        If classMySQL.Consultar(SQL, rs, True, True) Then
            If rs.RecordCount > 0 Then
                txtCodigoCentroCusto.Text = Format(id, "00000")
                txtCodigoStringCentroCusto.Text = rs.Fields("id_string").Value.ToString()
                txtDescrCentroCusto.Text = rs.Fields("descricao").Value.ToString()
            End If
        End If
    End Sub
    Public Sub LocalizarCentroCustoString(ByVal id_string As String)
        Dim SQL As String
        ' Backslashes and single quotes are doubled so the code is read literally inside the MySQL
        ' string literal. Only active, analytic centers match.
        SQL = "Select * from centro_custo where id_string='" & Replace(Replace(id_string, "\", "\\"), "'", "''") & "' and ativo=1 And analitico=1"

        Dim rs As ADODB.Recordset = New ADODB.Recordset
        ' Clearing first means an unknown code also empties the code box the user typed in.
        txtCodigoCentroCusto.Text = ""
        txtCodigoStringCentroCusto.Text = ""
        txtDescrCentroCusto.Text = ""
        If classMySQL.Consultar(SQL, rs, True, True) Then
            If rs.RecordCount > 0 Then
                ' The numeric id comes from the row, while the string code is put back as it was
                ' passed in.
                txtCodigoCentroCusto.Text = Format(rs.Fields("id").Value, "00000")
                txtCodigoStringCentroCusto.Text = id_string
                txtDescrCentroCusto.Text = rs.Fields("descricao").Value.ToString()
            End If
        End If
    End Sub

    Private Sub btPesqCentroCusto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqCentroCusto.Click
        ' The button search passes the filter "entrada=1", while F3 passes an empty filter.
        PesquisarCentroCusto(Me, "LocalizarCentroCusto", "entrada=1")
    End Sub

    Private Sub btLimparCentroCusto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparCentroCusto.Click
        txtCodigoStringCentroCusto.Text = ""
        txtCodigoCentroCusto.Text = ""
        txtDescrCentroCusto.Text = ""
        txtCodigoStringCentroCusto.Focus()
    End Sub

    Private Sub txtValorCentroCusto_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValorCentroCusto.KeyPress
        classPrincipal.SomenteDouble(e.KeyChar, txtValorCentroCusto, False)
    End Sub

    Private Sub txtValorCentroCusto_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValorCentroCusto.LostFocus
        ' An empty box stays empty; any other text is re-shown with two decimals.
        If txtValorCentroCusto.Text <> "" Then _
        txtValorCentroCusto.Text = Format(txtValorCentroCusto.Text, "standard")
    End Sub

#End Region

#Region " Métodos Privados - Arquivos "

    Private Sub btSalvarArq_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btSalvarArq.Click
        SalvarArquivo()
    End Sub

    ''' <summary>
    ''' Replaces the list contents with the full path of each file directly inside the folder,
    ''' without going into subfolders. The items are copied to an array before removal because the
    ''' live collection cannot be changed while it is being enumerated.
    ''' </summary>
    Private Sub AdicionarArquivo(ByVal diretorio As String)
        'Limpar a lista
        For Each itm In lvArquivos.Items.Cast(Of ListViewItem)().ToArray()
            itm.Remove()
        Next
        'percorrer o diretorio
        For Each Dir As String In My.Computer.FileSystem.GetFiles(diretorio)
            lvArquivos.Items.Add(Dir)
        Next
    End Sub
    ''' <summary>
    ''' Método responsável por armazenar em um diretório no hd do usuário/computador
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SalvarArquivo()
        Try
            ' A posting must be loaded, because its trimmed code names the folder; e.g. code "123"
            ' maps to C:\NF\IdLanc123.
            If Trim(txtCodigo.Text) = "" Then
                MsgBox("Selecione um Lançamento.", MsgBoxStyle.Exclamation, "Atenção")
                Exit Sub
            End If
            Dim pasta As String
            pasta = "C:\NF\IdLanc" & Trim(txtCodigo.Text)
            ' The folder is created before the dialog opens so the dialog can start inside it. It
            ' remains even if the dialog is then cancelled.
            If Not System.IO.Directory.Exists(pasta) Then
                System.IO.Directory.CreateDirectory(pasta)
            End If
            'Adicionar FILTRO para Mostrar o diretório pasta 
            openFile.Multiselect = True
            openFile.Title = "Selecionar Arquivo"
            openFile.InitialDirectory = pasta
            openFile.Filter = "Todos (*.*)|*.*"
            openFile.CheckFileExists = True
            openFile.CheckPathExists = True
            openFile.FilterIndex = 1
            openFile.RestoreDirectory = True
            openFile.ReadOnlyChecked = True
            openFile.ShowReadOnly = True

            ' A cancelled dialog leaves without copying anything.
            Dim resultado As DialogResult = openFile.ShowDialog
            If resultado <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
            For Each arquivo As String In openFile.FileNames
                Dim nomeArquivo As String = System.IO.Path.GetFileName(arquivo)
                Dim destino As String = pasta & "\" & nomeArquivo
                ' A file picked from the posting folder itself is already attached.
                If String.Compare(System.IO.Path.GetFullPath(arquivo), System.IO.Path.GetFullPath(destino), True) = 0 Then Continue For
                ' On a name clash the user either deletes the old file so the copy can go ahead,
                ' or stops the whole loop. Files copied earlier in the loop stay, but the list is
                ' not refreshed and no success message is shown.
                If System.IO.File.Exists(destino) Then
                    If MsgBox("Já existe um arquivo (" & nomeArquivo & ") na pasta! Deseja exclui-lo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmação de exclusão") = MsgBoxResult.Yes Then
                        System.IO.File.Delete(destino)
                    Else
                        Exit Sub
                    End If
                End If
                If resultado = Windows.Forms.DialogResult.OK Then
                    System.IO.File.Copy(arquivo, destino)
                End If
            Next
            ' The list is reloaded from the folder, so it shows every file there and not just the
            ' ones just picked.
            AdicionarArquivo(pasta)
            MsgBox("Arquivo anexado com sucesso.", MsgBoxStyle.Information, "Concluído")
        Catch ex As Exception
            ' Any I/O error ends up here, and files copied before the error are left in the
            ' folder.
            MsgBox("Ocorreu um Erro: " & ex.Message, MsgBoxStyle.Critical, "Erro")
        End Try
    End Sub

    Private Sub btPesquisaArq_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btPesquisaArq.Click
        Try
            ' Unlike saving, searching never creates the folder; a missing folder is reported and
            ' the list is left unchanged.
            If Trim(txtCodigo.Text) = "" Then
                MsgBox("Selecione um Lançamento.", MsgBoxStyle.Exclamation, "Atenção")
                Exit Sub
            End If
            Dim pasta As String
            pasta = "C:\NF\IdLanc" & Trim(txtCodigo.Text)
            If Not System.IO.Directory.Exists(pasta) Then
                MsgBox("Não existe pasta\arquivo para esse Lançamento.", MsgBoxStyle.Exclamation, "Atenção")
                Exit Sub
            End If
            AdicionarArquivo(pasta)
        Catch ex As Exception
            MsgBox("Ocorreu um Erro: " & ex.Message, MsgBoxStyle.Critical, "Erro")
        End Try
    End Sub

#End Region

#Region " Eventos "

    Private Sub btnAdicionarCentroCusto_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdicionarCentroCusto.Click
        AdicionarCentroCusto()
    End Sub

    ''' <summary>
    ''' Adds one cost-center split, validating both the string-code and value boxes. Duplicates are
    ''' detected by the numeric code in txtCodigoCentroCusto, which is set only by a successful
    ''' lookup.
    ''' </summary>
    Private Sub AdicionarCentroCusto()
        Dim lvItem As ListViewItem = New ListViewItem

        Dim oControl() As System.Windows.Forms.Control = New System.Windows.Forms.Control() {txtCodigoStringCentroCusto, txtValorCentroCusto}
        Dim sRet As String = classPrincipal.TestarCampos(oControl)
        If sRet.Length > 0 Then
            MsgBox(sRet, MsgBoxStyle.Exclamation, "Informação requerida")
        Else
            If txtValorCentroCusto.Text = "0,00" Then
                MsgBox("Digite o valor do centro de custo!", MsgBoxStyle.Exclamation)
                txtValorCentroCusto.Focus()
                Exit Sub
            End If

            Dim i As Integer
            For i = 0 To lvItemCentroCusto.Items.Count - 1
                If lvItemCentroCusto.Items(i).SubItems(0).Text = txtCodigoCentroCusto.Text Then
                    txtValorCentroCusto.Text = "0,00"
                    txtCodigoStringCentroCusto.Select()
                    Exit Sub
                End If
            Next

            ' Row layout is column 0 for the numeric id, column 1 for the string code, column 2
            ' for the description and column 3 for the value; TotalizarCentroCusto sums column 3.
            lvItem = lvItemCentroCusto.Items.Add(txtCodigoCentroCusto.Text, 0)
            lvItem.SubItems.Add(txtCodigoStringCentroCusto.Text)
            lvItem.SubItems.Add(txtDescrCentroCusto.Text)
            lvItem.SubItems.Add(txtValorCentroCusto.Text)
            TotalizarCentroCusto()
            txtValorCentroCusto.Text = "0,00"
            txtCodigoStringCentroCusto.Select()
        End If
    End Sub

    Private Sub TotalizarCentroCusto()
        ' Re-sums column 3 from zero, the same way TotalizarVenc does, but without any comparison
        ' against the cost total.
        txtValorTotCentroCusto.Text = "0,00"
        Dim ValorCentroCusto As Double
        Dim i As Integer

        ' Faz o somatório dos valores e atribui ao txtvalortotal
        For i = 0 To lvItemCentroCusto.Items.Count - 1
            ValorCentroCusto = lvItemCentroCusto.Items.Item(i).SubItems(3).Text
            txtValorTotCentroCusto.Text = Format(txtValorTotCentroCusto.Text + ValorCentroCusto, "standard")
        Next i
    End Sub

#End Region

#Region " Métodos Públicos"

    Private Sub BttLocalizar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BttLocalizar.Click
        PesquisarLanctoReceber(Me, "LocalizarLanctoReceber", "")
    End Sub

    Private Sub BttContabilizacao_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BttContabilizacao.Click
        ' Acts only when a posting is loaded: it copies the header values into the contabilização
        ' form, sets its Tag to 3 and shows it modally, so this form waits until that form closes.
        If txtCodigoPrincipal.Text <> "" Then
            frmContabilizacao.txtCodigoPrincipal.Text = txtCodigoPrincipal.Text
            frmContabilizacao.txtValorCusto.Text = txtValorTotCusto.Text
            frmContabilizacao.dtDataLancamento.Value = dtpDataLancamento.Value
            frmContabilizacao.txtDescricaoHistorico.Text = txtDescricaoHistorico.Text
            frmContabilizacao.LblStatus.Text = LblStatus.Text
            frmContabilizacao.Tag = 3
            frmContabilizacao.ShowDialog()
        End If
    End Sub

    Private Sub frmLanctoReceber_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Pressing Enter moves focus to the next control, the same as Tab.
                System.Windows.Forms.SendKeys.Send("{Tab}")
        End Select
    End Sub

    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtCodigo.LostFocus
        If Trim(txtCodigo.Text) <> "" Then
            ' Leaving the box with a non-blank code loads that posting.
            LocalizarLanctoReceber(CDbl(Trim(txtCodigo.Text)))
        End If
    End Sub

    Private Sub BttRecebimento_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BttRecebimento.Click
        If txtCodigoPrincipal.Text <> "" Then
            ' Loads the receipts for the current posting before showing the receipt form without
            ' blocking this one.
            frmRecebimento.LocalizarReceb_Lacto(CDbl(txtCodigoPrincipal.Text))
            frmRecebimento.Show()
        End If
    End Sub

    ' Eventos de duplo clique para remover 
    Private Sub lvItem_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lvItem.DoubleClick
        ' Double-click removes only the first selected row, then re-totals and returns focus to
        ' the related input.
        If lvItem.SelectedItems.Count > 0 Then
            lvItem.Items.Remove(lvItem.SelectedItems(0))
            TotalizarLanctos()
        End If
        txtCodCusto.Select()
    End Sub

    Private Sub lvItemVenc_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lvItemVenc.DoubleClick
        If lvItemVenc.SelectedItems.Count > 0 Then
            ' After removal, the due-date total is rebuilt from the rows that remain.
            lvItemVenc.Items.Remove(lvItemVenc.SelectedItems(0))
            TotalizarVenc()
        End If
        dtpDataVencimento.Select()
    End Sub

    Private Sub lvItemCentroCusto_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lvItemCentroCusto.DoubleClick
        If lvItemCentroCusto.SelectedItems.Count > 0 Then
            ' After removal, the cost-center total is rebuilt from the rows that remain.
            lvItemCentroCusto.Items.Remove(lvItemCentroCusto.SelectedItems(0))
            TotalizarCentroCusto()
        End If
        txtCodigoStringCentroCusto.Select()
    End Sub

#Region " Contrato "

    Private Sub btLocalizarContrato_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btLocalizarContrato.Click
        PesquisarContrato(Me, "LocalizarContrato", "")
    End Sub
    Public Sub LocalizarContrato(ByVal id As Double)
        Dim SQL As String
        ' Only the contrato column is read; the number box is cleared first, so an unknown id
        ' leaves it blank.
        SQL = "select contrato " & _
            " from contrato where id=" & id

        Dim rs As ADODB.Recordset = New ADODB.Recordset
        txtNumeroContrato.Text = ""
        If classMySQL.Consultar(SQL, rs, True, True) Then
            If rs.RecordCount > 0 Then
                txtNumeroContrato.Text = rs.Fields("contrato").Value.ToString()
            End If
        End If
    End Sub

#End Region

    Private Sub BttReplicar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BttReplicar.Click
        ' Clears only the identifiers and the status, keeping every other field and list on
        ' screen.
        txtCodigoPrincipal.Text = ""
        txtCodigo.Text = ""
        LblStatus.Text = ""
    End Sub

    Private Sub txtCodigoPesquisa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoPesquisa.KeyDown
        If txtCodigoPesquisa.Text.Length > 0 And e.KeyCode = Keys.Enter Then
            ' The Enter key press is suppressed and the lookup runs only for numeric text.
            e.SuppressKeyPress = True
            If IsNumeric(txtCodigoPesquisa.Text) Then
                LocalizarLanctoReceber(CDbl(txtCodigoPesquisa.Text))
            End If
        End If
    End Sub

    ''' <summary>
    ''' With a posting loaded, fetches the highest IdLancamento below it among rows where Simples =
    ''' 'N'. With none loaded, codLanc stays 0 and the query instead returns the lowest id above 0.
    ''' Example: from 57, with 55 the nearest lower id, it loads 55.
    ''' </summary>
    Private Sub btAnterior_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btAnterior.Click
        Dim codLanc As Double = 0
        Dim SQL As String
        If txtCodigoPrincipal.Text.Length > 0 Then
            codLanc = CDbl(txtCodigoPrincipal.Text)
            SQL = "Select IdLancamento FROM `receber` Where IdLancamento < '" & Trim(codLanc) & "' And Simples = 'N' order by IdLancamento desc limit 1"
        Else
            SQL = "Select IdLancamento FROM `receber` Where IdLancamento > '" & Trim(codLanc) & "' And Simples = 'N' order by IdLancamento limit 1"
        End If
        Dim rs As ADODB.Recordset = New ADODB.Recordset
        If classMySQL.Consultar(SQL, rs, True, True) Then
            If rs.RecordCount > 0 Then
                ' A result equal to the current code, or no row at all, is reported as having no
                ' earlier record.
                If rs.Fields("IdLancamento").Value = codLanc Then
                    MsgBox("Nenhum registro anterior.", MsgBoxStyle.Information, "Primeiro registro")
                Else
                    LocalizarLanctoReceber(CDbl(rs.Fields("IdLancamento").Value))
                End If
            Else
                MsgBox("Nenhum registro anterior.", MsgBoxStyle.Information, "Primeiro registro")
            End If
        End If
    End Sub
    ''' <summary>
    ''' With a posting loaded, fetches the lowest IdLancamento above it among rows where Simples =
    ''' 'N'. With none loaded, it fetches the highest id. Example: from 55, with 57 the nearest
    ''' higher id, it loads 57.
    ''' </summary>
    Private Sub btProximo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btProximo.Click
        Dim codLanc As Double = 0
        Dim SQL As String
        If txtCodigoPrincipal.Text.Length > 0 Then
            codLanc = CDbl(txtCodigoPrincipal.Text)
            SQL = "select IdLancamento from receber where simples = 'N' and IdLancamento > " & codLanc & "  order by IdLancamento limit 1"
        Else
            SQL = "select IdLancamento from receber where simples = 'N'  order by IdLancamento desc limit 1"
        End If
        Dim rs As ADODB.Recordset = New ADODB.Recordset
        If classMySQL.Consultar(SQL, rs, True, True) Then
            If rs.RecordCount > 0 Then
                ' A result equal to the current code, or no row at all, is reported as having no
                ' later record.
                If rs.Fields("IdLancamento").Value = codLanc Then
                    MsgBox("Nenhum registro posterior.", MsgBoxStyle.Information, "Último registro")
                Else
                    LocalizarLanctoReceber(CDbl(rs.Fields("IdLancamento").Value))
                End If
            Else
                MsgBox("Nenhum registro posterior.", MsgBoxStyle.Information, "Último registro")
            End If
        End If
    End Sub

    Private Sub txtCodigoFornecedor_ImeModeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtCodigoFornecedor.ImeModeChanged

    End Sub

#End Region

End Class
End Namespace
