Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLanctoReceber
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so methods can handle its events through a Handles clause; Friend makes
    ''' it reachable anywhere in this assembly.
    ''' </summary>
    Friend WithEvents btProximo As System.Windows.Forms.ToolStripButton
End Class
End Namespace
