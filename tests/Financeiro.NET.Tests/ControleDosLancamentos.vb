' Remote control of the lançamento screens (runs inside the program's AppDomain, created with
' ProgramaDeTeste.Criar): opens them from frmPrincipal's menu, reads and sets their controls by
' name, clicks their buttons and answers the message boxes they show (Sim to confirmations).
Imports System.Reflection

Public Class ControleDosLancamentos
    Inherits MarshalByRefObject

    Private ReadOnly recebidas As New List(Of String)
    Private Const Campos As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Private Shared Function Achar(nomeTipo As String) As Form
        Return Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = nomeTipo AndAlso Not f.IsDisposed AndAlso f.Visible AndAlso LoadConcluido(f))
    End Function

    Private Shared Function Membro(f As Form, nome As String) As Object
        Dim p As PropertyInfo = f.GetType().GetProperty(nome, Campos)
        If p IsNot Nothing Then Return p.GetValue(f)
        Return f.GetType().GetField(nome, Campos).GetValue(f)
    End Function

    Public Function Aberta(nomeTipo As String) As Boolean
        Dim f As Form = Achar(nomeTipo)
        Return f IsNot Nothing
    End Function

    ''' <summary>True once the screen's Load has filled its document types.</summary>
    Public Function Carregada(form As String) As Boolean
        Dim f As Form = Achar(form)
        Return f IsNot Nothing AndAlso CBool(f.Invoke(New Func(Of Boolean)(Function() CType(Membro(f, "cbTipoDocumento"), ComboBox).Items.Count > 0)))
    End Function

    ''' <summary>Clicks a menu item of frmPrincipal, as the user does.</summary>
    Public Sub AbrirMenu(item As String)
        Dim p As Form = Achar("frmPrincipal")
        p.BeginInvoke(New Action(Sub() CType(Membro(p, item), ToolStripItem).PerformClick()))
    End Sub

    Public Function Texto(form As String, controle As String) As String
        Dim f As Form = Achar(form)
        Return CStr(f.Invoke(New Func(Of String)(Function()
                                                     Dim c As Object = Membro(f, controle)
                                                     If TypeOf c Is ListView Then Return CType(c, ListView).Items.Count.ToString
                                                     Return CType(c, Object).Text
                                                 End Function)))
    End Function

    ''' <summary>Whether a button or field can be used (a disabled one still takes PerformClick under Mono).</summary>
    Public Function Habilitado(form As String, controle As String) As Boolean
        Dim f As Form = Achar(form)
        Return CBool(f.Invoke(New Func(Of Boolean)(Function()
                                                       Dim c As Object = Membro(f, controle)
                                                       If TypeOf c Is ToolStripItem Then Return CType(c, ToolStripItem).Enabled
                                                       Return CType(c, Control).Enabled
                                                   End Function)))
    End Function

    ''' <summary>The texts of a list view's rows, cells joined by "|".</summary>
    Public Function Linhas(form As String, lista As String) As String()
        Dim f As Form = Achar(form)
        Return CType(f.Invoke(New Func(Of String())(Function() CType(Membro(f, lista), ListView).Items.Cast(Of ListViewItem)().
                Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToArray())), String())
    End Function

    Public Sub Definir(form As String, controle As String, valor As String)
        Dim f As Form = Achar(form)
        f.Invoke(New Action(Sub()
                                Dim c As Object = Membro(f, controle)
                                If TypeOf c Is ComboBox Then
                                    Dim cmb As ComboBox = CType(c, ComboBox)
                                    cmb.SelectedIndex = cmb.Items.Cast(Of Object)().ToList().FindIndex(Function(i) i.ToString.StartsWith(valor))
                                ElseIf TypeOf c Is CheckBox Then
                                    CType(c, CheckBox).Checked = (valor = "S")
                                ElseIf TypeOf c Is DateTimePicker Then
                                    CType(c, DateTimePicker).Value = CDate(valor)
                                Else
                                    CType(c, Control).Text = valor
                                End If
                            End Sub))
    End Sub

    ''' <summary>Clicks a button (without waiting: it may show a message box).</summary>
    Public Sub Clicar(form As String, botao As String)
        Dim f As Form = Achar(form)
        f.BeginInvoke(New Action(Sub()
                                     Dim b As Object = Membro(f, botao)
                                     If TypeOf b Is ToolStripItem Then
                                         CType(b, ToolStripItem).PerformClick()
                                     Else
                                         ' As the user does, the tab that holds the button is brought up first.
                                         Dim pai As Control = CType(b, Button).Parent
                                         Do While pai IsNot Nothing
                                             If TypeOf pai Is TabPage Then CType(pai.Parent, TabControl).SelectedTab = CType(pai, TabPage)
                                             pai = pai.Parent
                                         Loop
                                         CType(b, Button).PerformClick()
                                     End If
                                 End Sub))
    End Sub

    ''' <summary>Calls a method of the form by name, as frmPesquisaSimples calls its callbacks back.</summary>
    Public Sub Chamar(form As String, metodo As String, id As Double)
        Dim f As Form = Achar(form)
        f.BeginInvoke(New Action(Sub() CallByName(f, metodo, CallType.Method, id)))
    End Sub

    ''' <summary>Waits for the form's thread to handle what came before.</summary>
    Public Sub Sincronizar(form As String)
        Dim f As Form = Achar(form)
        If f IsNot Nothing Then f.Invoke(New Action(Sub() Application.DoEvents()))
    End Sub

    Private Shared Function Botoes(c As Control) As IEnumerable(Of Button)
        Return c.Controls.OfType(Of Button)().Concat(c.Controls.Cast(Of Control)().SelectMany(Function(x) Botoes(x)))
    End Function

    ''' <summary>Answers the message boxes on screen: Sim/Yes where there is one, otherwise closes it.</summary>
    Public Sub Responder()
        For Each janela As Form In Application.OpenForms.Cast(Of Form)().ToList()
            Dim f As Form = janela
            If f.GetType().Name.Contains("MessageBox") Then
                f.Invoke(New Action(Sub()
                                        If Not f.Visible Then Exit Sub
                                        recebidas.Add(f.Text)
                                        Dim sim As Button = Botoes(f).FirstOrDefault(Function(b) {"Sim", "Yes"}.Contains(b.Text.Replace("&", "")))
                                        If sim IsNot Nothing Then sim.PerformClick() Else f.Close()
                                    End Sub))
            End If
        Next
    End Sub

    Public Function Mensagens() As String()
        Return recebidas.ToArray()
    End Function
End Class
