Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Namespace Financeiro.NET
''' <summary>
''' The report viewer: the report screens hand it a loaded ReportDocument (cryRpt: data, header
''' subreport and parameters) and show it modeless. Imprimir sends it to the printer, Exportar
''' writes it to the chosen file.
''' </summary>
Public Class frmRelatorio
    ''' <summary>
    ''' Must be set, with its data and parameters already loaded, before the form is shown. Load
    ''' reads it once and FormClosed closes it, so this form owns the document from then on.
    ''' </summary>
    Public cryRpt As ReportDocument

    Private Sub frmRelatorio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A form opened with no report stays empty; each button below exits the same way.
        If cryRpt Is Nothing Then Exit Sub
        Me.Text = "Relatório - " & cryRpt.Name
        CrystalReportViewer1.ReportSource = cryRpt
    End Sub

    Private Sub btImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimir.Click
        If cryRpt Is Nothing Then Exit Sub
        Try
            ' One copy, uncollated; start and end pages of 0 and 0 print every page.
            cryRpt.PrintToPrinter(1, False, 0, 0)
            MsgBox("Relatório enviado para a impressora.", MsgBoxStyle.Information, "Imprimir")
        Catch ex As Exception
            MsgBox("Não foi possível imprimir o relatório: " & ex.Message, MsgBoxStyle.Exclamation, "Atenção")
        End Try
    End Sub

    Private Sub btExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExportar.Click
        If cryRpt Is Nothing Then Exit Sub
        ' Suggests the report name, without extension, as the file name.
        sfd.FileName = Path.GetFileNameWithoutExtension(cryRpt.Name)
        If sfd.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        ' The order must follow sfd's filter list. FilterIndex is 1-based, so filter 2 gives index
        ' 1, Excel.
        Dim formatos() As ExportFormatType = {ExportFormatType.PortableDocFormat, ExportFormatType.Excel, ExportFormatType.WordForWindows, ExportFormatType.Text}
        Try
            ' Math.Max keeps index 0, PDF, when FilterIndex comes back as 0.
            cryRpt.ExportToDisk(formatos(Math.Max(0, sfd.FilterIndex - 1)), sfd.FileName)
            MsgBox("Arquivo " & sfd.FileName & " exportado com sucesso.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Exportado")
        Catch ex As Exception
            MsgBox("Erro ao exportar o arquivo " & sfd.FileName & ".", MsgBoxStyle.Exclamation, "Atenção")
        End Try
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub frmRelatorio_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the report whenever the window goes, however it was closed.
        If cryRpt IsNot Nothing Then cryRpt.Close()
    End Sub

End Class
End Namespace
