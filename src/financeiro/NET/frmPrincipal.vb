' Declares part of the main Windows Forms window, holding its component container and a publicly
' settable logo image.
Imports Modulos
Imports System.Data.SqlClient
Imports Apoio.UI

Imports System.Threading
Imports System.Drawing.Imaging

Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Not initialized here, so it stays Nothing until a caller assigns an image.
    ''' </summary>
    Public logoEmpresa As Image

End Class
End Namespace
