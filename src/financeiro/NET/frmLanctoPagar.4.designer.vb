Namespace Financeiro.NET
Partial Class frmLanctoPagar
    Inherits System.Windows.Forms.Form

End Class
End Namespace
