' What the list, register and error tests do on the program's windows, inside the program's
' AppDomain: a click that returns once its handler has run, a check box ticked by the label the user
' reads, and where a button stands on the screen (for a real mouse click through X).
Imports System.Drawing
Imports System.Reflection

Public Class ControleDasTelas
    Inherits MarshalByRefObject

    Private Const Membros As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Private Shared Function Achar(form As String) As Form
        Return Application.OpenForms.Cast(Of Form)().First(Function(f) f.GetType().Name = form AndAlso Not f.IsDisposed AndAlso f.Visible AndAlso LoadConcluido(f))
    End Function

    Private Shared Function Membro(f As Form, nome As String) As Object
        Return f.GetType().GetProperty(nome, Membros).GetValue(f)
    End Function

    ''' <summary>Clicks a button or tool-bar button and returns when its handler has run.</summary>
    Public Sub ClicarEEsperar(form As String, botao As String)
        Dim f As Form = Achar(form)
        f.Invoke(New Action(Sub() CallByName(Membro(f, botao), "PerformClick", CallType.Method)))
    End Sub

    Private Shared Function Caixas(c As Control) As IEnumerable(Of CheckBox)
        Return c.Controls.OfType(Of CheckBox)().Concat(c.Controls.Cast(Of Control)().SelectMany(Function(x) Caixas(x)))
    End Function

    Public Sub Marcar(form As String, rotulo As String, marcado As Boolean)
        Dim f As Form = Achar(form)
        f.Invoke(New Action(Sub() Caixas(f).Single(Function(c) c.Text = rotulo).Checked = marcado))
    End Sub

    ''' <summary>The centre of a button or tool-bar button on the screen, as "x y".</summary>
    Public Function NaTela(form As String, botao As String) As String
        Dim f As Form = Achar(form)
        Return CStr(f.Invoke(New Func(Of String)(
            Function()
                Dim b As Object = Membro(f, botao)
                Dim ponto As Point
                If TypeOf b Is ToolStripItem Then
                    Dim item As ToolStripItem = CType(b, ToolStripItem)
                    ponto = item.Owner.PointToScreen(New Point(item.Bounds.X + item.Bounds.Width \ 2, item.Bounds.Y + item.Bounds.Height \ 2))
                Else
                    Dim c As Control = CType(b, Control)
                    ponto = c.PointToScreen(New Point(c.Width \ 2, c.Height \ 2))
                End If
                Return ponto.X & " " & ponto.Y
            End Function)))
    End Function
End Class
