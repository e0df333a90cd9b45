' Declares the public class frmListBloqueio with no members of its own here.
Namespace Financeiro.NET
Public Class frmListBloqueio

End Class
End Namespace
