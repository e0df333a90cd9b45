Namespace Financeiro.NET
Partial Class frmRecebimento
    Inherits System.Windows.Forms.Form

End Class
End Namespace
