' Sets up the receivables-entry form, loading configuration values into fields and releasing
' designer components on disposal.
Imports System.Math
Imports Modulos.modGeral
Imports Modulos.classPrincipal
Namespace Financeiro.NET
Partial Public Class frmLanctoReceber
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim mascara_cc_liquido As String = GetConfig("centrocustoliquido_nf", Nothing, "", "")
    Dim Fornecedor_Associado As String = ""
    ''' <summary>
    ''' Initializers run before InitializeComponent, so these values are set when designer code
    ''' executes.
    ''' </summary>
    Dim AliqPIS As Double = GetConfig("aliq_pis_cst", Nothing, "", "")
    Dim AliqCOF As Double = GetConfig("aliq_cofins_cst", Nothing, "", "")

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is disposed even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
