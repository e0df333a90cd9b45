Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManutencaoPosicaoMensal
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
        Me.btFecharMes = New System.Windows.Forms.ToolStripButton()
        Me.btReabrirMes = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtMesAberto = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMesAno = New System.Windows.Forms.TextBox()
        Me.lvSaldos = New System.Windows.Forms.ListView()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btFecharMes, Me.btReabrirMes, Me.ToolStripSeparator1, Me.btFechar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(480, 25)
        Me.btFecharMes.Name = "btFecharMes"
        Me.btFecharMes.Text = "Fechar &Mês"
        Me.btReabrirMes.Name = "btReabrirMes"
        Me.btReabrirMes.Text = "&Reabrir Mês"
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Text = "&Fechar"
        '
        'Label1 / txtMesAberto
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 40)
        Me.Label1.Text = "Mês Aberto:"
        Me.txtMesAberto.Location = New System.Drawing.Point(90, 37)
        Me.txtMesAberto.Name = "txtMesAberto"
        Me.txtMesAberto.ReadOnly = True
        Me.txtMesAberto.Size = New System.Drawing.Size(70, 20)
        Me.txtMesAberto.TabStop = False
        '
        'Label2 / txtMesAno
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(190, 40)
        Me.Label2.Text = "Mês/Ano:"
        Me.txtMesAno.AccessibleDescription = "Mês/Ano"
        Me.txtMesAno.Location = New System.Drawing.Point(250, 37)
        Me.txtMesAno.MaxLength = 7
        Me.txtMesAno.Name = "txtMesAno"
        Me.txtMesAno.Size = New System.Drawing.Size(70, 20)
        Me.txtMesAno.TabIndex = 0
        '
        'lvSaldos: the monthly balances already closed
        '
        Me.lvSaldos.Columns.Add("Mês/Ano", 70)
        Me.lvSaldos.Columns.Add("Tipo", 45)
        Me.lvSaldos.Columns.Add("Contas", 60, System.Windows.Forms.HorizontalAlignment.Right)
        Me.lvSaldos.Columns.Add("Débito (R$)", 120, System.Windows.Forms.HorizontalAlignment.Right)
        Me.lvSaldos.Columns.Add("Crédito (R$)", 120, System.Windows.Forms.HorizontalAlignment.Right)
        Me.lvSaldos.FullRowSelect = True
        Me.lvSaldos.GridLines = True
        Me.lvSaldos.Location = New System.Drawing.Point(12, 70)
        Me.lvSaldos.Name = "lvSaldos"
        Me.lvSaldos.Size = New System.Drawing.Size(456, 200)
        Me.lvSaldos.View = System.Windows.Forms.View.Details
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 283)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(480, 22)
        Me.pgb.Name = "pgb"
        Me.pgb.Size = New System.Drawing.Size(200, 16)
        '
        'frmManutencaoPosicaoMensal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 305)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.StatusStrip1, Me.lvSaldos, Me.txtMesAno, Me.Label2, Me.txtMesAberto, Me.Label1, Me.ToolStrip1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmManutencaoPosicaoMensal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manutenção da Posição Mensal"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btFecharMes As System.Windows.Forms.ToolStripButton
    Friend WithEvents btReabrirMes As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMesAberto As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMesAno As System.Windows.Forms.TextBox
    Friend WithEvents lvSaldos As System.Windows.Forms.ListView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
End Class
End Namespace
