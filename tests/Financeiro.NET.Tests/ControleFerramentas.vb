' What the Ferramentas / Ajuda tests do on the program's windows, inside the program's AppDomain
' (the rest of ControleDoPrograma is in ProgramaDeTeste.vb and ControlePagamentos.vb).
Imports System.Reflection

Partial Public Class ControleDoPrograma

    Private ReadOnly textos As New List(Of String)

    ''' <summary>Clicks an item of frmPrincipal's menu by its name, as the user picks it; does not wait.</summary>
    Public Sub ClicarMenu(nome As String)
        Dim janela As Form = Achar("frmPrincipal")
        janela.BeginInvoke(New Action(Sub() ItensDoMenu(janela.Controls.OfType(Of MenuStrip)().First().Items).First(Function(i) i.Name = nome).PerformClick()))
    End Sub

    ''' <summary>Closes the message boxes on screen, keeping "caption: text" of each (Mono keeps the text in a private field).</summary>
    Public Function LerMensagens() As String()
        For Each f As Form In Formularios()
            Dim janela As Form = f
            If janela.GetType().Name.Contains("MessageBox") Then
                janela.Invoke(New Action(Sub()
                                             If janela.Visible Then
                                                 textos.Add(janela.Text & ": " & CStr(janela.GetType().GetField("msgbox_text", Membros).GetValue(janela)))
                                                 janela.Close()
                                             End If
                                         End Sub))
            End If
        Next
        Return textos.ToArray()
    End Function

    ''' <summary>Waits until a message box whose caption or text holds parte has been read and closed; returns it.</summary>
    Public Function EsperarMensagem(parte As String) As String
        Dim achada As String = Nothing
        ProgramaDeTeste.Esperar(Function()
                                    achada = LerMensagens().FirstOrDefault(Function(m) m.Contains(parte))
                                    Return achada IsNot Nothing
                                End Function, "nenhuma mensagem com """ & parte & """; vistas: " & String.Join(" / ", textos))
        textos.Remove(achada)
        Return achada
    End Function

    ''' <summary>Sets a property of a control of a window (a DateTimePicker's Value, a status label's Text ...).</summary>
    Public Sub Definir(nomeTipo As String, controle As String, propriedade As String, valor As Object)
        Dim janela As Form = Achar(nomeTipo)
        NaJanela(janela, Sub() CallByName(Membro(janela, controle), propriedade, CallType.Let, valor))
    End Sub

    ''' <summary>The rows of a ListView of a window, each as its columns joined by "|".</summary>
    Public Function Linhas(nomeTipo As String, lista As String) As String()
        Dim janela As Form = Achar(nomeTipo)
        Return CType(janela.Invoke(New Func(Of String())(
            Function() CType(Membro(janela, lista), ListView).Items.Cast(Of ListViewItem)().Select(
                Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToArray())), String())
    End Function
End Class
