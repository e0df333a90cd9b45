' Partial form class that holds bank, agency and account identifiers and builds its controls when
' constructed.
Imports Modulos.Global_Financeiro
Imports Modulos.Reports
Imports Modulos.Global_Geral
Imports System.Data.OleDb
Imports ADODB

Namespace Financeiro.NET
Partial Public Class frmRecebimento
    Dim MIdBanco As Double
    Dim MIdAgencia As Double
    Dim MIdConta As Double
    ''' <summary>
    ''' These start as empty text rather than Nothing.
    ''' </summary>
    Dim MContaIdC As String = ""
    Dim MContaC As String = ""
    Dim MContaDescC As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
End Namespace
