Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBaixarAdiantamento
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btNovo = New System.Windows.Forms.ToolStripButton()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BttContabilizacao = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.lvAdiantamentos = New System.Windows.Forms.ListView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodigoPrincipal = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDescrFornecedor = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNumeroDocumento = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtValorAdiantamento = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtpData = New System.Windows.Forms.DateTimePicker()
        Me.LblStatus = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtIdLancNF = New System.Windows.Forms.TextBox()
        Me.btPesqLancNF = New System.Windows.Forms.Button()
        Me.lvNotas = New System.Windows.Forms.ListView()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtValorTotNotas = New System.Windows.Forms.TextBox()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNovo, Me.btSalvar, Me.ToolStripSeparator1, Me.BttContabilizacao, Me.ToolStripSeparator2, Me.btFechar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(700, 25)
        Me.btNovo.Name = "btNovo"
        Me.btNovo.Text = "&Novo"
        Me.btSalvar.Name = "btSalvar"
        Me.btSalvar.Text = "&Baixar"
        Me.BttContabilizacao.Name = "BttContabilizacao"
        Me.BttContabilizacao.Text = "&Contabilização"
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Text = "&Fechar"
        '
        'lvAdiantamentos: the paid advances not yet settled
        '
        Me.lvAdiantamentos.Columns.Add("Lancto", 60)
        Me.lvAdiantamentos.Columns.Add("Data Pagto", 80)
        Me.lvAdiantamentos.Columns.Add("Documento", 100)
        Me.lvAdiantamentos.Columns.Add("Descrição", 190)
        Me.lvAdiantamentos.Columns.Add("Valor (R$)", 90, System.Windows.Forms.HorizontalAlignment.Right)
        Me.lvAdiantamentos.Columns.Add("Fornecedor", 150)
        Me.lvAdiantamentos.FullRowSelect = True
        Me.lvAdiantamentos.GridLines = True
        Me.lvAdiantamentos.HideSelection = False
        Me.lvAdiantamentos.Location = New System.Drawing.Point(12, 32)
        Me.lvAdiantamentos.MultiSelect = False
        Me.lvAdiantamentos.Name = "lvAdiantamentos"
        Me.lvAdiantamentos.Size = New System.Drawing.Size(676, 130)
        Me.lvAdiantamentos.View = System.Windows.Forms.View.Details
        '
        'Adiantamento
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 175)
        Me.Label1.Text = "Adiantamento:"
        Me.txtCodigoPrincipal.AccessibleDescription = "Adiantamento"
        Me.txtCodigoPrincipal.Location = New System.Drawing.Point(100, 172)
        Me.txtCodigoPrincipal.Name = "txtCodigoPrincipal"
        Me.txtCodigoPrincipal.ReadOnly = True
        Me.txtCodigoPrincipal.Size = New System.Drawing.Size(70, 20)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(185, 175)
        Me.Label2.Text = "Fornecedor:"
        Me.txtDescrFornecedor.Location = New System.Drawing.Point(260, 172)
        Me.txtDescrFornecedor.Name = "txtDescrFornecedor"
        Me.txtDescrFornecedor.ReadOnly = True
        Me.txtDescrFornecedor.Size = New System.Drawing.Size(428, 20)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 205)
        Me.Label3.Text = "Documento:"
        Me.txtNumeroDocumento.Location = New System.Drawing.Point(100, 202)
        Me.txtNumeroDocumento.Name = "txtNumeroDocumento"
        Me.txtNumeroDocumento.ReadOnly = True
        Me.txtNumeroDocumento.Size = New System.Drawing.Size(130, 20)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(245, 205)
        Me.Label4.Text = "Valor:"
        Me.txtValorAdiantamento.Location = New System.Drawing.Point(290, 202)
        Me.txtValorAdiantamento.Name = "txtValorAdiantamento"
        Me.txtValorAdiantamento.ReadOnly = True
        Me.txtValorAdiantamento.Size = New System.Drawing.Size(100, 20)
        Me.txtValorAdiantamento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(405, 205)
        Me.Label5.Text = "Data da Baixa:"
        Me.dtpData.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpData.Location = New System.Drawing.Point(490, 202)
        Me.dtpData.Name = "dtpData"
        Me.dtpData.Size = New System.Drawing.Size(100, 20)
        Me.LblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblStatus.ForeColor = System.Drawing.Color.Red
        Me.LblStatus.Location = New System.Drawing.Point(600, 204)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(90, 20)
        '
        'Notas fiscais
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 240)
        Me.Label6.Text = "Lancto NF:"
        Me.txtIdLancNF.Location = New System.Drawing.Point(100, 237)
        Me.txtIdLancNF.Name = "txtIdLancNF"
        Me.txtIdLancNF.Size = New System.Drawing.Size(70, 20)
        Me.btPesqLancNF.Location = New System.Drawing.Point(172, 236)
        Me.btPesqLancNF.Name = "btPesqLancNF"
        Me.btPesqLancNF.Size = New System.Drawing.Size(28, 22)
        Me.btPesqLancNF.Text = "..."
        Me.lvNotas.Columns.Add("Lancto", 60)
        Me.lvNotas.Columns.Add("Documento", 120)
        Me.lvNotas.Columns.Add("Descrição", 300)
        Me.lvNotas.Columns.Add("Valor (R$)", 100, System.Windows.Forms.HorizontalAlignment.Right)
        Me.lvNotas.FullRowSelect = True
        Me.lvNotas.GridLines = True
        Me.lvNotas.Location = New System.Drawing.Point(12, 265)
        Me.lvNotas.MultiSelect = False
        Me.lvNotas.Name = "lvNotas"
        Me.lvNotas.Size = New System.Drawing.Size(676, 130)
        Me.lvNotas.View = System.Windows.Forms.View.Details
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(480, 408)
        Me.Label7.Text = "Total das notas:"
        Me.txtValorTotNotas.Location = New System.Drawing.Point(588, 405)
        Me.txtValorTotNotas.Name = "txtValorTotNotas"
        Me.txtValorTotNotas.ReadOnly = True
        Me.txtValorTotNotas.Size = New System.Drawing.Size(100, 20)
        Me.txtValorTotNotas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmBaixarAdiantamento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 435)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtValorTotNotas, Me.Label7, Me.lvNotas, Me.btPesqLancNF, Me.txtIdLancNF, Me.Label6, Me.LblStatus, Me.dtpData, Me.Label5,
                                                                 Me.txtValorAdiantamento, Me.Label4, Me.txtNumeroDocumento, Me.Label3, Me.txtDescrFornecedor, Me.Label2, Me.txtCodigoPrincipal,
                                                                 Me.Label1, Me.lvAdiantamentos, Me.ToolStrip1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmBaixarAdiantamento"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Baixar Adiantamento"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btNovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BttContabilizacao As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents lvAdiantamentos As System.Windows.Forms.ListView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoPrincipal As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDescrFornecedor As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNumeroDocumento As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtValorAdiantamento As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtpData As System.Windows.Forms.DateTimePicker
    Friend WithEvents LblStatus As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtIdLancNF As System.Windows.Forms.TextBox
    Friend WithEvents btPesqLancNF As System.Windows.Forms.Button
    Friend WithEvents lvNotas As System.Windows.Forms.ListView
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtValorTotNotas As System.Windows.Forms.TextBox
End Class
End Namespace
