Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmConciliacaoFinac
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
        Me.btPesquisar = New System.Windows.Forms.ToolStripButton()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodigoConta = New System.Windows.Forms.TextBox()
        Me.btPesqConta = New System.Windows.Forms.Button()
        Me.txtDescrConta = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpInicio = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpFim = New System.Windows.Forms.DateTimePicker()
        Me.lvMovimentos = New System.Windows.Forms.ListView()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSaldoAnterior = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtEntradas = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtSaidas = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtSaldoFinal = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtSaldoConciliado = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtSaldoExtrato = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtDiferenca = New System.Windows.Forms.TextBox()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btPesquisar, Me.btSalvar, Me.ToolStripSeparator1, Me.btFechar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(730, 25)
        Me.btPesquisar.Name = "btPesquisar"
        Me.btPesquisar.Text = "&Pesquisar"
        Me.btSalvar.Name = "btSalvar"
        Me.btSalvar.Text = "&Salvar"
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Text = "&Fechar"
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 40)
        Me.Label1.Text = "Conta Corrente:"
        Me.txtCodigoConta.AccessibleDescription = "Conta Corrente"
        Me.txtCodigoConta.Location = New System.Drawing.Point(100, 37)
        Me.txtCodigoConta.Name = "txtCodigoConta"
        Me.txtCodigoConta.Size = New System.Drawing.Size(50, 20)
        Me.btPesqConta.Location = New System.Drawing.Point(152, 36)
        Me.btPesqConta.Name = "btPesqConta"
        Me.btPesqConta.Size = New System.Drawing.Size(28, 22)
        Me.btPesqConta.TabStop = False
        Me.btPesqConta.Text = "..."
        Me.txtDescrConta.Location = New System.Drawing.Point(185, 37)
        Me.txtDescrConta.Name = "txtDescrConta"
        Me.txtDescrConta.ReadOnly = True
        Me.txtDescrConta.TabStop = False
        Me.txtDescrConta.Size = New System.Drawing.Size(320, 20)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 70)
        Me.Label2.Text = "Período:"
        Me.dtpInicio.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpInicio.Location = New System.Drawing.Point(100, 67)
        Me.dtpInicio.Name = "dtpInicio"
        Me.dtpInicio.Size = New System.Drawing.Size(100, 20)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(207, 70)
        Me.Label3.Text = "a"
        Me.dtpFim.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpFim.Location = New System.Drawing.Point(222, 67)
        Me.dtpFim.Name = "dtpFim"
        Me.dtpFim.Size = New System.Drawing.Size(100, 20)
        Me.lvMovimentos.Columns.Add("Data", 95)
        Me.lvMovimentos.Columns.Add("Tipo", 70)
        Me.lvMovimentos.Columns.Add("Código", 60)
        Me.lvMovimentos.Columns.Add("Documento", 110)
        Me.lvMovimentos.Columns.Add("Histórico", 245)
        Me.lvMovimentos.Columns.Add("Valor (R$)", 100, System.Windows.Forms.HorizontalAlignment.Right)
        Me.lvMovimentos.CheckBoxes = True
        Me.lvMovimentos.FullRowSelect = True
        Me.lvMovimentos.GridLines = True
        Me.lvMovimentos.Location = New System.Drawing.Point(12, 97)
        Me.lvMovimentos.Name = "lvMovimentos"
        Me.lvMovimentos.Size = New System.Drawing.Size(706, 250)
        Me.lvMovimentos.View = System.Windows.Forms.View.Details
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 360)
        Me.Label4.Text = "Saldo Anterior:"
        Me.txtSaldoAnterior.Location = New System.Drawing.Point(95, 357)
        Me.txtSaldoAnterior.Name = "txtSaldoAnterior"
        Me.txtSaldoAnterior.ReadOnly = True
        Me.txtSaldoAnterior.TabStop = False
        Me.txtSaldoAnterior.Size = New System.Drawing.Size(85, 20)
        Me.txtSaldoAnterior.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(190, 360)
        Me.Label5.Text = "Entradas:"
        Me.txtEntradas.Location = New System.Drawing.Point(273, 357)
        Me.txtEntradas.Name = "txtEntradas"
        Me.txtEntradas.ReadOnly = True
        Me.txtEntradas.TabStop = False
        Me.txtEntradas.Size = New System.Drawing.Size(85, 20)
        Me.txtEntradas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(368, 360)
        Me.Label6.Text = "Saídas:"
        Me.txtSaidas.Location = New System.Drawing.Point(451, 357)
        Me.txtSaidas.Name = "txtSaidas"
        Me.txtSaidas.ReadOnly = True
        Me.txtSaidas.TabStop = False
        Me.txtSaidas.Size = New System.Drawing.Size(85, 20)
        Me.txtSaidas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(546, 360)
        Me.Label7.Text = "Saldo Final:"
        Me.txtSaldoFinal.Location = New System.Drawing.Point(629, 357)
        Me.txtSaldoFinal.Name = "txtSaldoFinal"
        Me.txtSaldoFinal.ReadOnly = True
        Me.txtSaldoFinal.TabStop = False
        Me.txtSaldoFinal.Size = New System.Drawing.Size(85, 20)
        Me.txtSaldoFinal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 390)
        Me.Label8.Text = "Saldo Conciliado:"
        Me.txtSaldoConciliado.Location = New System.Drawing.Point(115, 387)
        Me.txtSaldoConciliado.Name = "txtSaldoConciliado"
        Me.txtSaldoConciliado.ReadOnly = True
        Me.txtSaldoConciliado.TabStop = False
        Me.txtSaldoConciliado.Size = New System.Drawing.Size(90, 20)
        Me.txtSaldoConciliado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(250, 390)
        Me.Label9.Text = "Saldo do Extrato:"
        Me.txtSaldoExtrato.Location = New System.Drawing.Point(353, 387)
        Me.txtSaldoExtrato.Name = "txtSaldoExtrato"
        Me.txtSaldoExtrato.Size = New System.Drawing.Size(90, 20)
        Me.txtSaldoExtrato.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(488, 390)
        Me.Label10.Text = "Diferença:"
        Me.txtDiferenca.Location = New System.Drawing.Point(591, 387)
        Me.txtDiferenca.Name = "txtDiferenca"
        Me.txtDiferenca.ReadOnly = True
        Me.txtDiferenca.TabStop = False
        Me.txtDiferenca.Size = New System.Drawing.Size(90, 20)
        Me.txtDiferenca.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FrmConciliacaoFinac
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(730, 420)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtDiferenca, Me.Label10, Me.txtSaldoExtrato, Me.Label9, Me.txtSaldoConciliado, Me.Label8, Me.txtSaldoFinal, Me.Label7, Me.txtSaidas, Me.Label6, Me.txtEntradas, Me.Label5, Me.txtSaldoAnterior, Me.Label4, Me.lvMovimentos, Me.dtpFim, Me.Label3, Me.dtpInicio, Me.Label2, Me.txtDescrConta, Me.btPesqConta, Me.txtCodigoConta, Me.Label1, Me.ToolStrip1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FrmConciliacaoFinac"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Conciliação Bancária"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btPesquisar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoConta As System.Windows.Forms.TextBox
    Friend WithEvents btPesqConta As System.Windows.Forms.Button
    Friend WithEvents txtDescrConta As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpInicio As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpFim As System.Windows.Forms.DateTimePicker
    Friend WithEvents lvMovimentos As System.Windows.Forms.ListView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSaldoAnterior As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtEntradas As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSaidas As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSaldoFinal As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtSaldoConciliado As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtSaldoExtrato As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtDiferenca As System.Windows.Forms.TextBox
End Class
End Namespace
