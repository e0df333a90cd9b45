' What the screen tests share: a value read back from MariaDB (numbers as MariaDB writes them), and a
' click answered through the message box it gives.
Imports Modulos

Public Module Comum

    Public Function Valor(sql As String, ParamArray args() As Object) As String
        Assert.True(classMySQL.Conectar("127.0.0.1", 3307, "financeiro", "financeiro", "financeiro"))
        Try
            Dim rs As New ADODB.Recordset
            Assert.True(classMySQL.ConsultarParametros(sql, rs, args))
            If rs.RecordCount = 0 Then Return ""
            Return Convert.ToString(rs.Fields(0).Value, Globalization.CultureInfo.InvariantCulture)
        Finally
            classMySQL.Desconectar()
        End Try
    End Function

    ''' <summary>
    ''' True once the form's Load has ended. Mono makes a window visible before its Load ends and pumps
    ''' messages inside Load (a window or scroll bar shown), so a test's call could run in the middle of it.
    ''' </summary>
    Public Function LoadConcluido(f As Form) As Boolean
        Dim campo = GetType(Form).GetField("is_loaded", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return campo Is Nothing OrElse CBool(campo.GetValue(f))
    End Function

    ''' <summary>Clicks and waits for the message box the click gives; returns its caption.</summary>
    Public Function ClicarEResponder(l As ControleDosLancamentos, form As String, botao As String) As String
        Dim antes As Integer = l.Mensagens().Length
        l.Clicar(form, botao)
        ProgramaDeTeste.Esperar(Function()
                                    l.Responder()
                                    Return l.Mensagens().Length > antes
                                End Function, botao & " não mostrou mensagem")
        Threading.Thread.Sleep(300)
        l.Responder()
        Return l.Mensagens()(antes)
    End Function

End Module
