Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLanctoAdiantamento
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
        Me.btPesquisar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodigoPrincipal = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpData = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCodigoFavorecido = New System.Windows.Forms.TextBox()
        Me.btPesqFavorecido = New System.Windows.Forms.Button()
        Me.txtDescrFavorecido = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNumeroDocumento = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbTipoDocumento = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDescricaoHistorico = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtValor = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dtpDataVencimento = New System.Windows.Forms.DateTimePicker()
        Me.LblStatus = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNovo, Me.btSalvar, Me.btExcluir, Me.ToolStripSeparator1, Me.btPesquisar, Me.ToolStripSeparator2, Me.btFechar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(600, 25)
        Me.btNovo.Name = "btNovo"
        Me.btNovo.Text = "&Novo"
        Me.btSalvar.Name = "btSalvar"
        Me.btSalvar.Text = "&Salvar"
        Me.btExcluir.Name = "btExcluir"
        Me.btExcluir.Text = "&Excluir"
        Me.btPesquisar.Name = "btPesquisar"
        Me.btPesquisar.Text = "&Pesquisar"
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Text = "&Fechar"
        '
        'Label1 / txtCodigoPrincipal
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 40)
        Me.Label1.Text = "Código:"
        Me.txtCodigoPrincipal.Location = New System.Drawing.Point(110, 37)
        Me.txtCodigoPrincipal.Name = "txtCodigoPrincipal"
        Me.txtCodigoPrincipal.ReadOnly = True
        Me.txtCodigoPrincipal.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigoPrincipal.TabStop = False
        '
        'Label2 / dtpData
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(200, 40)
        Me.Label2.Text = "Data:"
        Me.dtpData.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpData.Location = New System.Drawing.Point(245, 37)
        Me.dtpData.Name = "dtpData"
        Me.dtpData.Size = New System.Drawing.Size(100, 20)
        Me.dtpData.TabIndex = 0
        '
        'Label3 / fornecedor
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 70)
        Me.Label3.Text = "Fornecedor:"
        Me.txtCodigoFavorecido.AccessibleDescription = "Fornecedor"
        Me.txtCodigoFavorecido.Location = New System.Drawing.Point(110, 67)
        Me.txtCodigoFavorecido.Name = "txtCodigoFavorecido"
        Me.txtCodigoFavorecido.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigoFavorecido.TabIndex = 1
        Me.btPesqFavorecido.Location = New System.Drawing.Point(182, 66)
        Me.btPesqFavorecido.Name = "btPesqFavorecido"
        Me.btPesqFavorecido.Size = New System.Drawing.Size(28, 22)
        Me.btPesqFavorecido.TabStop = False
        Me.btPesqFavorecido.Text = "..."
        Me.txtDescrFavorecido.Location = New System.Drawing.Point(215, 67)
        Me.txtDescrFavorecido.Name = "txtDescrFavorecido"
        Me.txtDescrFavorecido.ReadOnly = True
        Me.txtDescrFavorecido.Size = New System.Drawing.Size(370, 20)
        Me.txtDescrFavorecido.TabStop = False
        '
        'Label4 / txtNumeroDocumento, Label5 / cbTipoDocumento
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 100)
        Me.Label4.Text = "Documento:"
        Me.txtNumeroDocumento.AccessibleDescription = "Documento"
        Me.txtNumeroDocumento.Location = New System.Drawing.Point(110, 97)
        Me.txtNumeroDocumento.Name = "txtNumeroDocumento"
        Me.txtNumeroDocumento.Size = New System.Drawing.Size(160, 20)
        Me.txtNumeroDocumento.TabIndex = 2
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(290, 100)
        Me.Label5.Text = "Tipo Docto:"
        Me.cbTipoDocumento.AccessibleDescription = "Tipo Documento"
        Me.cbTipoDocumento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTipoDocumento.Location = New System.Drawing.Point(370, 97)
        Me.cbTipoDocumento.Name = "cbTipoDocumento"
        Me.cbTipoDocumento.Size = New System.Drawing.Size(215, 21)
        Me.cbTipoDocumento.TabIndex = 3
        '
        'Label6 / txtDescricaoHistorico
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 130)
        Me.Label6.Text = "Histórico:"
        Me.txtDescricaoHistorico.AccessibleDescription = "Histórico"
        Me.txtDescricaoHistorico.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDescricaoHistorico.Location = New System.Drawing.Point(110, 127)
        Me.txtDescricaoHistorico.MaxLength = 255
        Me.txtDescricaoHistorico.Name = "txtDescricaoHistorico"
        Me.txtDescricaoHistorico.Size = New System.Drawing.Size(475, 20)
        Me.txtDescricaoHistorico.TabIndex = 4
        '
        'Label7 / txtValor, Label8 / dtpDataVencimento
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 160)
        Me.Label7.Text = "Valor:"
        Me.txtValor.AccessibleDescription = "Valor"
        Me.txtValor.Location = New System.Drawing.Point(110, 157)
        Me.txtValor.Name = "txtValor"
        Me.txtValor.Size = New System.Drawing.Size(110, 20)
        Me.txtValor.TabIndex = 5
        Me.txtValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(290, 160)
        Me.Label8.Text = "Vencimento:"
        Me.dtpDataVencimento.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpDataVencimento.Location = New System.Drawing.Point(370, 157)
        Me.dtpDataVencimento.Name = "dtpDataVencimento"
        Me.dtpDataVencimento.Size = New System.Drawing.Size(100, 20)
        Me.dtpDataVencimento.TabIndex = 6
        '
        'LblStatus
        '
        Me.LblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblStatus.ForeColor = System.Drawing.Color.Red
        Me.LblStatus.Location = New System.Drawing.Point(370, 38)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(215, 20)
        '
        'frmLanctoAdiantamento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 195)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.LblStatus, Me.dtpDataVencimento, Me.Label8, Me.txtValor, Me.Label7, Me.txtDescricaoHistorico, Me.Label6,
                                                                 Me.cbTipoDocumento, Me.Label5, Me.txtNumeroDocumento, Me.Label4, Me.txtDescrFavorecido, Me.btPesqFavorecido,
                                                                 Me.txtCodigoFavorecido, Me.Label3, Me.dtpData, Me.Label2, Me.txtCodigoPrincipal, Me.Label1, Me.ToolStrip1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmLanctoAdiantamento"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lançamento de Adiantamento"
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
    Friend WithEvents btPesquisar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoPrincipal As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpData As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoFavorecido As System.Windows.Forms.TextBox
    Friend WithEvents btPesqFavorecido As System.Windows.Forms.Button
    Friend WithEvents txtDescrFavorecido As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNumeroDocumento As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbTipoDocumento As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDescricaoHistorico As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtValor As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dtpDataVencimento As System.Windows.Forms.DateTimePicker
    Friend WithEvents LblStatus As System.Windows.Forms.Label
End Class
End Namespace
