Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTransferenciaEntreContas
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
        Me.btExcluir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BttContabilizacao = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodigoPrincipal = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpData = New System.Windows.Forms.DateTimePicker()
        Me.LblStatus = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCodigoContaOrigem = New System.Windows.Forms.TextBox()
        Me.btPesqContaOrigem = New System.Windows.Forms.Button()
        Me.txtDescrContaOrigem = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSaldoOrigem = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCodigoContaDestino = New System.Windows.Forms.TextBox()
        Me.btPesqContaDestino = New System.Windows.Forms.Button()
        Me.txtDescrContaDestino = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtSaldoDestino = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtValor = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDocumento = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtHistorico = New System.Windows.Forms.TextBox()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNovo, Me.btSalvar, Me.btExcluir, Me.ToolStripSeparator1, Me.BttContabilizacao, Me.ToolStripSeparator2, Me.btFechar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(600, 25)
        Me.btNovo.Name = "btNovo"
        Me.btNovo.Text = "&Novo"
        Me.btSalvar.Name = "btSalvar"
        Me.btSalvar.Text = "&Salvar"
        Me.btExcluir.Name = "btExcluir"
        Me.btExcluir.Text = "&Excluir"
        Me.BttContabilizacao.Name = "BttContabilizacao"
        Me.BttContabilizacao.Text = "&Contabilização"
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Text = "&Fechar"
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 40)
        Me.Label1.Text = "Código:"
        Me.txtCodigoPrincipal.Location = New System.Drawing.Point(110, 37)
        Me.txtCodigoPrincipal.Name = "txtCodigoPrincipal"
        Me.txtCodigoPrincipal.ReadOnly = True
        Me.txtCodigoPrincipal.TabStop = False
        Me.txtCodigoPrincipal.Size = New System.Drawing.Size(70, 20)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(200, 40)
        Me.Label2.Text = "Data:"
        Me.dtpData.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpData.Location = New System.Drawing.Point(245, 37)
        Me.dtpData.Name = "dtpData"
        Me.dtpData.Size = New System.Drawing.Size(100, 20)
        Me.LblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblStatus.ForeColor = System.Drawing.Color.Red
        Me.LblStatus.Location = New System.Drawing.Point(370, 38)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(215, 20)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 73)
        Me.Label3.Text = "Conta Origem:"
        Me.txtCodigoContaOrigem.AccessibleDescription = "Conta de Origem"
        Me.txtCodigoContaOrigem.Location = New System.Drawing.Point(110, 70)
        Me.txtCodigoContaOrigem.Name = "txtCodigoContaOrigem"
        Me.txtCodigoContaOrigem.Size = New System.Drawing.Size(50, 20)
        Me.btPesqContaOrigem.Location = New System.Drawing.Point(162, 69)
        Me.btPesqContaOrigem.Name = "btPesqContaOrigem"
        Me.btPesqContaOrigem.Size = New System.Drawing.Size(28, 22)
        Me.btPesqContaOrigem.TabStop = False
        Me.btPesqContaOrigem.Text = "..."
        Me.txtDescrContaOrigem.Location = New System.Drawing.Point(195, 70)
        Me.txtDescrContaOrigem.Name = "txtDescrContaOrigem"
        Me.txtDescrContaOrigem.ReadOnly = True
        Me.txtDescrContaOrigem.TabStop = False
        Me.txtDescrContaOrigem.Size = New System.Drawing.Size(260, 20)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(465, 73)
        Me.Label5.Text = "Saldo:"
        Me.txtSaldoOrigem.Location = New System.Drawing.Point(505, 70)
        Me.txtSaldoOrigem.Name = "txtSaldoOrigem"
        Me.txtSaldoOrigem.ReadOnly = True
        Me.txtSaldoOrigem.TabStop = False
        Me.txtSaldoOrigem.Size = New System.Drawing.Size(80, 20)
        Me.txtSaldoOrigem.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 103)
        Me.Label4.Text = "Conta Destino:"
        Me.txtCodigoContaDestino.AccessibleDescription = "Conta de Destino"
        Me.txtCodigoContaDestino.Location = New System.Drawing.Point(110, 100)
        Me.txtCodigoContaDestino.Name = "txtCodigoContaDestino"
        Me.txtCodigoContaDestino.Size = New System.Drawing.Size(50, 20)
        Me.btPesqContaDestino.Location = New System.Drawing.Point(162, 99)
        Me.btPesqContaDestino.Name = "btPesqContaDestino"
        Me.btPesqContaDestino.Size = New System.Drawing.Size(28, 22)
        Me.btPesqContaDestino.TabStop = False
        Me.btPesqContaDestino.Text = "..."
        Me.txtDescrContaDestino.Location = New System.Drawing.Point(195, 100)
        Me.txtDescrContaDestino.Name = "txtDescrContaDestino"
        Me.txtDescrContaDestino.ReadOnly = True
        Me.txtDescrContaDestino.TabStop = False
        Me.txtDescrContaDestino.Size = New System.Drawing.Size(260, 20)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(465, 103)
        Me.Label6.Text = "Saldo:"
        Me.txtSaldoDestino.Location = New System.Drawing.Point(505, 100)
        Me.txtSaldoDestino.Name = "txtSaldoDestino"
        Me.txtSaldoDestino.ReadOnly = True
        Me.txtSaldoDestino.TabStop = False
        Me.txtSaldoDestino.Size = New System.Drawing.Size(80, 20)
        Me.txtSaldoDestino.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 133)
        Me.Label7.Text = "Valor:"
        Me.txtValor.AccessibleDescription = "Valor"
        Me.txtValor.Location = New System.Drawing.Point(110, 130)
        Me.txtValor.Name = "txtValor"
        Me.txtValor.Size = New System.Drawing.Size(100, 20)
        Me.txtValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(230, 133)
        Me.Label8.Text = "Documento:"
        Me.txtDocumento.Location = New System.Drawing.Point(305, 130)
        Me.txtDocumento.MaxLength = 50
        Me.txtDocumento.Name = "txtDocumento"
        Me.txtDocumento.Size = New System.Drawing.Size(150, 20)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 163)
        Me.Label9.Text = "Histórico:"
        Me.txtHistorico.AccessibleDescription = "Histórico"
        Me.txtHistorico.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtHistorico.Location = New System.Drawing.Point(110, 160)
        Me.txtHistorico.MaxLength = 255
        Me.txtHistorico.Name = "txtHistorico"
        Me.txtHistorico.Size = New System.Drawing.Size(475, 20)
        '
        'frmTransferenciaEntreContas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 195)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtHistorico, Me.Label9, Me.txtDocumento, Me.Label8, Me.txtValor, Me.Label7, Me.txtSaldoDestino, Me.Label6, Me.txtDescrContaDestino, Me.btPesqContaDestino, Me.txtCodigoContaDestino, Me.Label4, Me.txtSaldoOrigem, Me.Label5, Me.txtDescrContaOrigem, Me.btPesqContaOrigem, Me.txtCodigoContaOrigem, Me.Label3, Me.LblStatus, Me.dtpData, Me.Label2, Me.txtCodigoPrincipal, Me.Label1, Me.ToolStrip1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmTransferenciaEntreContas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transferência entre Contas"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btNovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BttContabilizacao As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoPrincipal As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpData As System.Windows.Forms.DateTimePicker
    Friend WithEvents LblStatus As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoContaOrigem As System.Windows.Forms.TextBox
    Friend WithEvents btPesqContaOrigem As System.Windows.Forms.Button
    Friend WithEvents txtDescrContaOrigem As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSaldoOrigem As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoContaDestino As System.Windows.Forms.TextBox
    Friend WithEvents btPesqContaDestino As System.Windows.Forms.Button
    Friend WithEvents txtDescrContaDestino As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSaldoDestino As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtValor As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDocumento As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtHistorico As System.Windows.Forms.TextBox
End Class
End Namespace
