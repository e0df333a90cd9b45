' Apoio.UI.frmAguarde: the small "please wait" window shown while a long task runs.
Namespace Apoio.UI

    Public Class frmAguarde
        Inherits Form

        Private lblMensagem As Label

        ''' <summary>
        ''' Without a message, the window shows "Aguarde...".
        ''' </summary>
        Public Sub New()
            Me.New("Aguarde...")
        End Sub

        Public Sub New(mensagem As String)
            MyBase.New()
            lblMensagem = New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .Text = mensagem}
            Me.Controls.Add(lblMensagem)
            Me.Text = "Aguarde"
            Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
            ' With no control box and a tool-window border, the user has no close button, so the
            ' code that shows the window must close it.
            Me.ControlBox = False
            Me.ShowInTaskbar = False
            Me.StartPosition = FormStartPosition.CenterParent
            Me.ClientSize = New Size(320, 80)
        End Sub

        Protected Overrides Sub OnShown(e As EventArgs)
            MyBase.OnShown(e)
            If Owner IsNot Nothing Then
                ' Centres on the owner by hand with integer division. For example, an owner at
                ' Left 100 and Width 800 and this window's Width 336 give Left 100 + 464 \ 2 =
                ' 332.
                Me.Location = New Point(Owner.Left + (Owner.Width - Width) \ 2, Owner.Top + (Owner.Height - Height) \ 2)
            End If
            ' Forces the message to paint at once rather than waiting for a later paint.
            Me.Refresh()
        End Sub
    End Class

End Namespace
