' Remote control of the report screens of the Relatórios menu (runs inside the program's AppDomain,
' created with ProgramaDeTeste.Criar): opens one from frmPrincipal's menu, sets its period and filter,
' clicks Imprimir and reads what follows: the report frmRelatorio shows, or the message box.
Imports System.Reflection

Public Class ControleDosRelatorios
    Inherits MarshalByRefObject

    Private Const Campos As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>The open windows; read again when the program's thread changed the list meanwhile.</summary>
    Private Shared Function Formularios() As Form()
        Do
            Try
                Return Application.OpenForms.Cast(Of Form)().ToArray()
            Catch ex As InvalidOperationException
            End Try
        Loop
    End Function

    Private Shared Function Achar(nomeTipo As String) As Form
        Return Formularios().FirstOrDefault(Function(f) f.GetType().Name = nomeTipo AndAlso Not f.IsDisposed AndAlso f.Visible AndAlso LoadConcluido(f))
    End Function

    Private Shared Function Membro(f As Object, nome As String) As Object
        Dim tipo As Type = f.GetType()
        Do While tipo IsNot Nothing
            Dim p As PropertyInfo = tipo.GetProperty(nome, Campos Or BindingFlags.DeclaredOnly)
            If p IsNot Nothing Then Return p.GetValue(f)
            Dim c As FieldInfo = tipo.GetField(nome, Campos Or BindingFlags.DeclaredOnly)
            If c IsNot Nothing Then Return c.GetValue(f)
            tipo = tipo.BaseType
        Loop
        Return Nothing
    End Function

    Public Function Aberta(nomeTipo As String) As Boolean
        Return Achar(nomeTipo) IsNot Nothing
    End Function

    ''' <summary>Clicks a menu item of frmPrincipal (or a button of another window), as the user does.</summary>
    Public Sub Clicar(form As String, item As String)
        Dim f As Form = Achar(form)
        f.BeginInvoke(New Action(Sub() CallByName(Membro(f, item), "PerformClick", CallType.Method)))
    End Sub

    ''' <summary>Sets the period and the filter (0: none) of a report screen, then clicks Imprimir.</summary>
    Public Sub Imprimir(form As String, inicio As Date, fim As Date, filtro As Double, saida As Boolean)
        Dim f As Form = Achar(form)
        f.Invoke(New Action(Sub()
                                CType(Membro(f, "dtpInicial"), DateTimePicker).Value = inicio
                                CType(Membro(f, "dtpFinal"), DateTimePicker).Value = fim
                                CType(Membro(f, "RbtSaida"), RadioButton).Checked = saida
                                CType(Membro(f, "RbtEntrada"), RadioButton).Checked = Not saida
                                ' frmListOrcamentosSintetico has no such filter.
                                Dim chkFiltro As CheckBox = CType(Membro(f, "chkFiltro"), CheckBox)
                                If chkFiltro IsNot Nothing Then chkFiltro.Checked = filtro <> 0
                                If filtro <> 0 Then CallByName(f, "LocalizarFiltro", CallType.Method, filtro)
                            End Sub))
        Clicar(form, "btImprimir")
    End Sub

    Private Shared Function Controles(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(Controles(x)))
    End Function

    ''' <summary>
    ''' What Imprimir gave, once it is on screen: the text of the report frmRelatorio shows, or
    ''' "Mensagem: " and the text of the message box (both are closed); Nothing while neither is.
    ''' </summary>
    Public Function Resultado() As String
        Dim rel As Form = Achar("frmRelatorio")
        If rel Is Nothing Then Return Mensagem()
        Return CStr(rel.Invoke(New Func(Of String)(Function()
                                                       Dim texto As String = Controles(rel).First(Function(c) c.Name = "txtRelatorio").Text
                                                       rel.Close()
                                                       Return texto
                                                   End Function)))
    End Function

    ''' <summary>"Mensagem: " and the text of the message box on screen, which is closed; Nothing when there is none.</summary>
    Public Function Mensagem() As String
        For Each janela As Form In Formularios()
            Dim f As Form = janela
            If f.GetType().Name.Contains("MessageBox") AndAlso f.Visible Then
                Return CStr(f.Invoke(New Func(Of String)(Function()
                                                             ' Mono's message box keeps its text in a private field.
                                                             Dim texto As Object = Membro(f, "msgbox_text")
                                                             f.Close()
                                                             Return "Mensagem: " & If(texto, f.Text).ToString
                                                         End Function)))
            End If
        Next
        Return Nothing
    End Function
End Class
