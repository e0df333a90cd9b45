' What the pagamento/recebimento tests do on the program's windows, inside the program's AppDomain
' (the rest of ControleDoPrograma is in ProgramaDeTeste.vb). Controls are reached by their names;
' keys are raised on the control, so the form's own joined handlers answer them.
Imports System.Reflection

Partial Public Class ControleDoPrograma

    Private Const Membros As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Private Shared Function Membro(janela As Object, nome As String) As Object
        Dim p As PropertyInfo = janela.GetType().GetProperty(nome, Membros)
        If p IsNot Nothing Then Return p.GetValue(janela, Nothing)
        Return janela.GetType().GetField(nome, Membros).GetValue(janela)
    End Function

    Private Shared Sub NaJanela(janela As Form, acao As Action)
        janela.Invoke(acao)
    End Sub

    ''' <summary>Presses a key on a window (a menu shortcut on frmPrincipal) or on one of its controls.</summary>
    Public Sub Tecla(nomeTipo As String, controle As String, tecla As Keys)
        Dim janela As Form = Achar(nomeTipo)
        janela.BeginInvoke(New Action(
            Sub()
                If controle = "" Then
                    ' The menu item whose shortcut is this key, as frmPrincipal's menu answers it.
                    Dim menu As MenuStrip = janela.Controls.OfType(Of MenuStrip)().First()
                    Dim item As ToolStripMenuItem = ItensDoMenu(menu.Items).First(Function(i) i.ShortcutKeys = tecla)
                    item.PerformClick()
                Else
                    Dim alvo As Object = Membro(janela, controle)
                    If TypeOf alvo Is ToolStripControlHost Then alvo = CType(alvo, ToolStripControlHost).Control
                    GetType(Control).GetMethod("OnKeyDown", Membros).Invoke(alvo, New Object() {New KeyEventArgs(tecla)})
                End If
            End Sub))
    End Sub

    ''' <summary>Types text into a control (a TextBox, the search box of the tool bar, a ComboBox item that starts with it).</summary>
    Public Sub Digitar(nomeTipo As String, controle As String, texto As String)
        Dim janela As Form = Achar(nomeTipo)
        NaJanela(janela, Sub()
                             Dim alvo As Object = Membro(janela, controle)
                             If TypeOf alvo Is ComboBox Then
                                 Dim cmb As ComboBox = CType(alvo, ComboBox)
                                 cmb.SelectedIndex = cmb.Items.Cast(Of Object)().ToList().FindIndex(Function(i) i.ToString().StartsWith(texto))
                             Else
                                 CType(alvo, Object).Text = texto
                             End If
                         End Sub)
    End Sub

    Public Function Texto(nomeTipo As String, controle As String) As String
        Dim janela As Form = Achar(nomeTipo)
        Return CStr(janela.Invoke(New Func(Of String)(Function() CType(Membro(janela, controle), Object).Text.ToString())))
    End Function

    ''' <summary>Clicks a button or tool-bar button; does not wait, as the click may open a modal box.</summary>
    Public Sub Clicar(nomeTipo As String, controle As String)
        Dim janela As Form = Achar(nomeTipo)
        janela.BeginInvoke(New Action(Sub() CallByName(Membro(janela, controle), "PerformClick", CallType.Method)))
    End Sub

    ''' <summary>Calls a public method of the window, as frmPesquisaSimples calls back a chosen id.</summary>
    Public Sub Chamar(nomeTipo As String, metodo As String, id As Double)
        Dim janela As Form = Achar(nomeTipo)
        NaJanela(janela, Sub() CallByName(janela, metodo, CallType.Method, id))
    End Sub

    ''' <summary>The rows of lvItem, each as its columns joined by "|".</summary>
    Public Function Itens(nomeTipo As String) As String()
        Dim janela As Form = Achar(nomeTipo)
        Return CType(janela.Invoke(New Func(Of String())(
            Function() CType(Membro(janela, "lvItem"), ListView).Items.Cast(Of ListViewItem)().Select(
                Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToArray())), String())
    End Function

    ''' <summary>Answers "Sim" to a Yes/No box on screen (true when there was one).</summary>
    Public Function ResponderSim() As Boolean
        For Each f As Form In Formularios()
            Dim janela As Form = f
            If janela.GetType().Name.Contains("MessageBox") Then
                Dim achou As Boolean = CBool(janela.Invoke(New Func(Of Boolean)(
                    Function()
                        ' Mono's message box keeps the buttons it shows in a private field.
                        Dim botoes As MessageBoxButtons = CType(janela.GetType().GetField("msgbox_buttons", Membros).GetValue(janela), MessageBoxButtons)
                        If (botoes <> MessageBoxButtons.YesNo AndAlso botoes <> MessageBoxButtons.YesNoCancel) OrElse Not janela.Visible Then Return False
                        recebidas.Add(janela.Text)
                        janela.DialogResult = DialogResult.Yes
                        Return True
                    End Function)))
                If achou Then Return True
            End If
        Next
        Return False
    End Function

    Private Shared Function ItensDoMenu(itens As ToolStripItemCollection) As IEnumerable(Of ToolStripMenuItem)
        Return itens.OfType(Of ToolStripMenuItem)().SelectMany(Function(i) {i}.Concat(ItensDoMenu(i.DropDownItems)))
    End Function

    Public Function AcessoRestrito() As Boolean
        Return Financeiro.NET.modLocal.bAcessoRestrito
    End Function
End Class
