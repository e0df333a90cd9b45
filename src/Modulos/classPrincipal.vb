' Modulos.classPrincipal: the program's session globals (user, schema names, connection data) and
' the shared helpers the screens call (configuration, numbers for SQL, server time, audit trail,
' required fields, key filters, clearing a form).
Imports System.Globalization
Imports System.Net.NetworkInformation

Namespace Modulos

    ''' <summary>The user logged in (selteza.usuarios).</summary>
    Public Class DadosUsuario
        Public id As Integer
        Public login As String = ""
        Public nome As String = ""
        Public senha As String = ""
        Public perfil_menus As Integer
    End Class

    Public Module classPrincipal

        Public usuario As New DadosUsuario

        Public strBD_Contab As String = ""
        Public strBD_PlanoContas As String = ""
        Public strBD_Fornecedor As String = ""
        Public strBD_Almox As String = ""
        Public strPrefixoTabelas As String = ""
        Public intIdSistema As Integer

        Public mySqlHostName As String = ""
        Public mySqlPort As String = ""
        Public mySqlDataBase As String = ""
        Public mySqlUserName As String = ""
        Public mySqlPassWord As String = ""

        Public pstrSistema As String = "Financeiro.NET"

        ' The key the screens' DECODE reads the audit trail with (frmPagamento.Contabil.vb, frmRecebimento.Parcelas.vb, frmRastreamento).
        Friend Const CHAVE_RASTREAMENTO As String = "CHAVE_RASTREAMENTO"

        ''' <summary>
        ''' Value of configuracoes.nome in the default database, or in the schema bancoDados when
        ''' given. A missing row (or a failed query) gives padrao; a NULL value gives valor_padrao,
        ''' else padrao.
        ''' </summary>
        Public Function GetConfig(nome As String, Optional padrao As Object = Nothing, Optional bancoDados As String = "", Optional p4 As String = "") As String
            Dim rs As New ADODB.Recordset
            Dim tabela As String = "`configuracoes`"
            Dim retorno As String = If(padrao Is Nothing OrElse IsDBNull(padrao), "", padrao.ToString)

            If bancoDados <> "" Then tabela = "`" & bancoDados & "`." & tabela
            If ConsultarParametros("SELECT `valor`, `valor_padrao` FROM " & tabela & " WHERE `nome` = ?", rs, nome) Then
                If rs.RecordCount > 0 Then
                    If Not IsDBNull(rs.Fields("valor").Value) Then
                        retorno = rs.Fields("valor").Value.ToString
                    ElseIf Not IsDBNull(rs.Fields("valor_padrao").Value) Then
                        retorno = rs.Fields("valor_padrao").Value.ToString
                    End If
                End If
                rs.Close()
            End If
            Return retorno
        End Function

        ''' <summary>
        ''' Writes configuracoes.nome in the default database: a new row takes every argument
        ''' (tipo, valor, valor_padrao, descricao, id_usuario, grupo, observacao); an existing one
        ''' gets the new tipo and valor.
        ''' </summary>
        Public Sub SetConfig(nome As String, tipo As String, valor As Object, valorPadrao As Object, descricao As String, idUsuario As Integer, grupo As String, observacao As String)
            ExecutarParametros("INSERT INTO `configuracoes` (`nome`, `tipo`, `valor`, `valor_padrao`, `descricao`, `id_usuario`, `grupo`, `observacao`) " &
                               "VALUES (?, ?, ?, ?, ?, ?, ?, ?) " &
                               "ON DUPLICATE KEY UPDATE `tipo` = VALUES(`tipo`), `valor` = VALUES(`valor`)",
                               nome, tipo, TextoOuNulo(valor), TextoOuNulo(valorPadrao), descricao, idUsuario, grupo, observacao)
        End Sub

        Private Function TextoOuNulo(valor As Object) As Object
            If valor Is Nothing OrElse IsDBNull(valor) Then Return DBNull.Value
            Return valor.ToString
        End Function

        ''' <summary>
        ''' A number (or a number typed as text in the user's culture, e.g. "1.234,56") as a SQL
        ''' literal with a decimal point: "1234.56". Empty gives "0".
        ''' </summary>
        Public Function SetDoubleMySql(valor As Object) As String
            If valor Is Nothing OrElse IsDBNull(valor) Then Return "0"
            If TypeOf valor Is String AndAlso Trim(valor) = "" Then Return "0"
            Return CDec(valor).ToString(CultureInfo.InvariantCulture)
        End Function

        ''' <summary>The database server's date and time.</summary>
        Public Function GetDataHoraMySQL() As Date
            Dim rs As New ADODB.Recordset
            If Consultar("SELECT NOW() AS agora", rs) AndAlso rs.RecordCount > 0 Then
                Dim agora As Date = rs.Fields("agora").Value
                rs.Close()
                Return agora
            End If
            Return Now
        End Function

        ''' <summary>
        ''' One line "* O campo `...` não foi preenchido." for each control left blank (named by its
        ''' AccessibleDescription, else its Name); "" when all are filled.
        ''' </summary>
        Public Function TestarCampos(controles() As Control) As String
            Dim mensagem As String = ""
            For Each ctl As Control In controles
                If ctl Is Nothing Then Continue For
                If Trim(ctl.Text) = "" Then
                    Dim nomeCampo As String = If(String.IsNullOrEmpty(ctl.AccessibleDescription), ctl.Name, ctl.AccessibleDescription)
                    If mensagem <> "" Then mensagem &= vbCrLf
                    mensagem &= "* O campo `" & nomeCampo & "` não foi preenchido."
                End If
            Next
            Return mensagem
        End Function

        ''' <summary>The id given by the last INSERT on this connection (into tabela).</summary>
        Public Function GetLastInsertID(tabela As String) As Double
            Dim rs As New ADODB.Recordset
            Dim id As Double = 0
            If Consultar("SELECT LAST_INSERT_ID() AS id", rs) AndAlso rs.RecordCount > 0 Then
                id = CDbl(rs.Fields("id").Value)
                rs.Close()
            End If
            Return id
        End Function

        ''' <summary>
        ''' The first value of campo in tabela where criterio holds (ordered by ordem); "" when
        ''' there is none. p5 and p6 are accepted as the callers pass them.
        ''' </summary>
        Public Function GetValorCampoTabela(campo As String, tabela As String, criterio As String, ordem As String, Optional p5 As Boolean = True, Optional p6 As String = "") As String
            Dim rs As New ADODB.Recordset
            Dim sql As String = "SELECT " & campo & " AS valor FROM " & tabela
            If criterio <> "" Then sql &= " WHERE " & criterio
            If ordem <> "" Then sql &= " ORDER BY " & ordem
            sql &= " LIMIT 1"
            Dim retorno As String = ""
            If Consultar(sql, rs) Then
                If rs.RecordCount > 0 AndAlso Not IsDBNull(rs.Fields("valor").Value) Then retorno = rs.Fields("valor").Value.ToString
                rs.Close()
            End If
            Return retorno
        End Function

        ''' <summary>
        ''' Data for the report header subreport: one row with the session's company (login / F12), the titles, the user
        ''' and the date and time.
        ''' </summary>
        Public Function GetCabecalhoRelatorio(titulo As String, subtitulo As String, Optional p3 As String = "") As Object
            Dim tabela As New DataTable("cabecalho")
            tabela.Columns.Add("empresa", GetType(String))
            tabela.Columns.Add("titulo", GetType(String))
            tabela.Columns.Add("subtitulo", GetType(String))
            tabela.Columns.Add("descricao", GetType(String))
            tabela.Columns.Add("usuario", GetType(String))
            tabela.Columns.Add("data_hora", GetType(Date))

            Dim empresa As String = ""
            Dim rs As New ADODB.Recordset
            If ConsultarParametros("SELECT razao_social FROM empresa WHERE id_empresa = ?", rs, Financeiro.NET.modLocal.intIdEmpresa) Then
                If rs.RecordCount > 0 Then empresa = rs.Fields("razao_social").Value.ToString
                rs.Close()
            End If
            tabela.Rows.Add(empresa, titulo, subtitulo, p3, usuario.nome, GetDataHoraMySQL())
            Return tabela
        End Function

        ''' <summary>Appends the error to erros.log beside the program.</summary>
        Public Sub GravaErro(mensagem As String, detalhe As String)
            Try
                IO.File.AppendAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "erros.log"),
                                      Format(Now, "yyyy-MM-dd HH:mm:ss") & vbTab & usuario.login & vbTab & mensagem & vbTab & detalhe & Environment.NewLine)
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Writes one audit row (table rastreamento): the description, computer name and MAC
        ''' address ENCODE'd with the key the screens DECODE with, plus date, user and version.
        ''' </summary>
        Public Sub GravaRastreamento(descricao As String)
            ExecutarParametros("INSERT INTO `rastreamento` (`data`, `descricao`, `cod_usuario`, `login_usuario`, `nome_computador`, `mac_address`, `versao`) " &
                               "VALUES (NOW(), ENCODE(?, ?), ?, ?, ENCODE(?, ?), ENCODE(?, ?), ?)",
                               descricao, CHAVE_RASTREAMENTO, usuario.id, usuario.login,
                               Environment.MachineName, CHAVE_RASTREAMENTO, EnderecoMac(), CHAVE_RASTREAMENTO,
                               Application.ProductVersion)
        End Sub

        Private Function EnderecoMac() As String
            Try
                For Each placa As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                    If placa.NetworkInterfaceType <> NetworkInterfaceType.Loopback Then
                        Dim mac As String = placa.GetPhysicalAddress().ToString()
                        If mac <> "" Then Return mac
                    End If
                Next
            Catch ex As Exception
            End Try
            Return ""
        End Function

        ''' <summary>Kept as the callers use it; it decodes nothing and returns its input.</summary>
        Public Function Crypt(texto As String) As String
            Return texto
        End Function

        ''' <summary>Empties the form's inputs: text boxes, combo selections, check boxes, list views.</summary>
        Public Sub LimparForm(frm As Control)
            For Each ctl As Control In frm.Controls
                If TypeOf ctl Is TextBoxBase Then
                    ctl.Text = ""
                ElseIf TypeOf ctl Is ComboBox Then
                    CType(ctl, ComboBox).SelectedIndex = -1
                    If CType(ctl, ComboBox).DropDownStyle <> ComboBoxStyle.DropDownList Then ctl.Text = ""
                ElseIf TypeOf ctl Is CheckBox Then
                    CType(ctl, CheckBox).Checked = False
                ElseIf TypeOf ctl Is ListView Then
                    CType(ctl, ListView).Items.Clear()
                End If
                If ctl.HasChildren Then LimparForm(ctl)
            Next
        End Sub

        ''' <summary>
        ''' A register's Excluir: with a record loaded (codigo), asks, deletes its row from tabela, records
        ''' the trail and clears the form.
        ''' </summary>
        Public Sub ExcluirCadastro(frm As Form, codigo As String, tabela As String, rastreamento As String)
            If codigo.Length = 0 Then Exit Sub
            If MsgBox("Deseja excluir o registro atual?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Atenção") <> MsgBoxResult.Yes Then Exit Sub
            If ExecutarParametros("DELETE FROM " & tabela & " WHERE id=?", CInt(codigo)) Then
                GravaRastreamento(rastreamento)
                LimparForm(frm)
                MsgBox("Registro excluído com sucesso.", MsgBoxStyle.Information, "Concluído")
            End If
        End Sub

        ''' <summary>KeyPress filter: digits and control keys only (flag: a minus sign too).</summary>
        Public Sub SomenteInteger(ByRef keyChar As Char, ctl As Control, Optional flag As Boolean = False)
            If Char.IsControl(keyChar) OrElse Char.IsDigit(keyChar) Then Exit Sub
            If flag AndAlso keyChar = "-"c AndAlso Not ctl.Text.Contains("-") Then Exit Sub
            keyChar = Chr(0)
        End Sub

        ''' <summary>KeyPress filter: digits, control keys, points and one decimal comma (flag: a minus sign too).</summary>
        Public Sub SomenteDouble(ByRef keyChar As Char, ctl As Control, Optional flag As Boolean = False)
            If Char.IsControl(keyChar) OrElse Char.IsDigit(keyChar) Then Exit Sub
            If keyChar = "."c Then Exit Sub
            If keyChar = ","c AndAlso Not ctl.Text.Contains(",") Then Exit Sub
            If flag AndAlso keyChar = "-"c AndAlso Not ctl.Text.Contains("-") Then Exit Sub
            keyChar = Chr(0)
        End Sub

    End Module

End Namespace
