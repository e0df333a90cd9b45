' The start of Financeiro.NET (what Application.myapp gave the designer): the login form opens
' first, and the program ends only when its last form closes, because frmPrincipal closes the
' login form while it loads. An error a screen leaves unhandled is shown and the program goes on.
Namespace My

    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Financeiro.NET.frmLogin
        End Sub

        Private Sub MyApplication_UnhandledException(sender As Object, e As Global.Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            ' A thread being aborted (its AppDomain unloading) is no error of a screen: it goes on out.
            If TypeOf e.Exception Is Global.System.Threading.ThreadAbortException Then Throw e.Exception
            MsgBox(e.Exception.Message, MsgBoxStyle.Critical, "Erro")
            e.ExitApplication = False
        End Sub

    End Class

End Namespace
