' Modulos.classMySQL: the program's one connection to MariaDB, kept open between calls and reached
' through ADODB recordsets (Connection.Open/Execute, Recordset.Open with a static client cursor).
Namespace Modulos

    Public Module classMySQL

        Private conexao As ADODB.Connection

        ''' <summary>
        ''' Opens the connection that every later Consultar/Executar uses; an open one is closed first.
        ''' </summary>
        Public Function Conectar(host As String, port As Integer, database As String, user As String, password As String) As Boolean
            Desconectar()
            Try
                Dim cn As New ADODB.Connection
                cn.ConnectionString = "Server=" & host & ";Port=" & port & ";Database=" & database & ";Uid=" & user & ";Pwd={" & password & "};"
                cn.Open()
                conexao = cn
                Return True
            Catch ex As Exception
                Trace.WriteLine("classMySQL.Conectar: " & ex.Message)
                Return False
            End Try
        End Function

        Public Sub Desconectar()
            If conexao Is Nothing Then Exit Sub
            Try
                If conexao.State = ADODB.ObjectStateEnum.adStateOpen Then conexao.Close()
            Catch ex As Exception
            End Try
            conexao = Nothing
        End Sub

        ''' <summary>
        ''' Opens rs on sql with a static client cursor, so RecordCount is the real count and the
        ''' rows can be walked both ways. An open rs is closed first, so callers may reuse it. Any
        ''' error returns False. p3 and p4 are accepted as the callers pass them.
        ''' </summary>
        Public Function Consultar(sql As String, ByRef rs As ADODB.Recordset, Optional p3 As Boolean = True, Optional p4 As Boolean = True) As Boolean
            Try
                If rs Is Nothing Then rs = New ADODB.Recordset
                If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
                rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                rs.Open(sql, conexao, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
                Return rs.State = ADODB.ObjectStateEnum.adStateOpen
            Catch ex As Exception
                Trace.WriteLine("classMySQL.Consultar: " & ex.Message & " [" & sql & "]")
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Runs a statement on the kept connection (START TRANSACTION, COMMIT and ROLLBACK too) and
        ''' hands back the number of rows it affected. Any error returns False; with mostrarErro (every
        ''' first-commit call passes True) the user is shown the database's message too.
        ''' </summary>
        Public Function Executar(sql As String, Optional mostrarErro As Boolean = True, Optional p3 As Boolean = True, Optional ByRef linhasAfetadas As Object = Nothing) As Boolean
            Try
                Dim afetados As Object = 0
                conexao.Execute(sql, afetados)
                linhasAfetadas = afetados
                Return True
            Catch ex As Exception
                Trace.WriteLine("classMySQL.Executar: " & ex.Message & " [" & sql & "]")
                If mostrarErro Then MostrarRecusa(ex)
                Return False
            End Try
        End Function

        ''' <summary>Tells the user that the database refused a statement, with the database's own message.</summary>
        Private Sub MostrarRecusa(ex As Exception)
            MsgBox("O banco de dados recusou a gravação:" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Erro")
        End Sub

        ''' <summary>Builds a command whose ? marks take the given values, in order.</summary>
        Private Function CriarComando(sql As String, valores() As Object) As ADODB.Command
            Dim cmd As New ADODB.Command
            cmd.ActiveConnection = conexao
            cmd.CommandText = sql
            For Each valor As Object In valores
                If valor Is Nothing Then valor = DBNull.Value
                cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVariant, ADODB.ParameterDirectionEnum.adParamInput, 0, valor))
            Next
            Return cmd
        End Function

        ''' <summary>Consultar for new SQL: the values go to the ? marks as parameters.</summary>
        Friend Function ConsultarParametros(sql As String, ByRef rs As ADODB.Recordset, ParamArray valores() As Object) As Boolean
            Try
                If rs Is Nothing Then rs = New ADODB.Recordset
                If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
                rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                rs.Open(CriarComando(sql, valores), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
                Return rs.State = ADODB.ObjectStateEnum.adStateOpen
            Catch ex As Exception
                Trace.WriteLine("classMySQL.ConsultarParametros: " & ex.Message & " [" & sql & "]")
                Return False
            End Try
        End Function

        ''' <summary>Executar for new SQL: the values go to the ? marks as parameters.</summary>
        Friend Function ExecutarParametros(sql As String, ParamArray valores() As Object) As Boolean
            Try
                Dim afetados As Object = 0
                CriarComando(sql, valores).Execute(afetados, , ADODB.ExecuteOptionEnum.adExecuteNoRecords)
                Return True
            Catch ex As Exception
                Trace.WriteLine("classMySQL.ExecutarParametros: " & ex.Message & " [" & sql & "]")
                MostrarRecusa(ex)
                Return False
            End Try
        End Function

    End Module

End Namespace
