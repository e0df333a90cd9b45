' Declares part of the payment form: its event-bound controls, private state for a selected bank,
' agency and account, and two settings read whenever an instance is created. The constructor
' builds the controls, and Dispose releases the component container before the base form cleans
' up.
Imports Financeiro.NET.modFinanceiro
Imports Modulos

Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPagamento
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets other parts of this class attach handlers to these controls through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents txtValorPagto As System.Windows.Forms.TextBox
    Friend WithEvents btPesqLanc As System.Windows.Forms.Button
    Friend WithEvents btnAdicionar As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtHistorico As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtIdVenc As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents colDesconto As System.Windows.Forms.ColumnHeader
    Friend WithEvents colTaxa As System.Windows.Forms.ColumnHeader
    Friend WithEvents btLimparHistorico As System.Windows.Forms.Button
    Friend WithEvents btLocalizarHistorico As System.Windows.Forms.Button
    Friend WithEvents txtCodigoHistorico As System.Windows.Forms.TextBox
    Friend WithEvents btAnterior As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtCodigoPesquisa As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btProximo As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblNDocTipoPgto As System.Windows.Forms.Label
    Friend WithEvents txtNDocTipoPgto As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Bank, agency and account identifiers are Double and stay zero until assigned.
    ''' </summary>
    Private MIdBanco As Double
    Private MIdAgencia As Double
    Private MIdConta As Double
    ''' <summary>
    ''' Empty-string initial values keep these account fields from being Nothing before first
    ''' assignment.
    ''' </summary>
    Private MContaIdC As String = ""
    Private MContaC As String = ""
    Private MContaDescC As String = ""
    ' Mascara para o Centro de Custo
    Private mascara_cc_liquido As String = CStr(classPrincipal.GetConfig("centrocustoliquido_nf", Nothing, "", ""))

    ''' <summary>
    ''' Field initialisers run before InitializeComponent in the constructor, so this setting is
    ''' read once per form instance and converted with CStr.
    ''' </summary>
    Private contabiliza_pcc_pagamento As String = CStr(classPrincipal.GetConfig("contabiliza.pcc.pagamento", Nothing, "", ""))
    Private FrmOrigem As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures the base form's disposal runs even if disposing the container throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
