Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDEPARA
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDEPARA))
        Me.cmbTabela = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lvItem = New System.Windows.Forms.ListView()
        Me.id = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Campo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbTabelaPara = New System.Windows.Forms.ComboBox()
        Me.cmbservidorPara = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbservidor = New System.Windows.Forms.ComboBox()
        Me.ToolStripEx1 = New Financeiro.NET.ToolStripEx()
        Me.BttSalvar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.BttFecha = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox2.SuspendLayout()
        Me.ToolStripEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbTabela
        '
        Me.cmbTabela.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTabela.FormattingEnabled = True
        Me.cmbTabela.Location = New System.Drawing.Point(87, 66)
        Me.cmbTabela.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbTabela.Name = "cmbTabela"
        Me.cmbTabela.Size = New System.Drawing.Size(201, 24)
        Me.cmbTabela.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.lvItem)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.cmbTabelaPara)
        Me.GroupBox2.Controls.Add(Me.cmbservidorPara)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.cmbTabela)
        Me.GroupBox2.Controls.Add(Me.cmbservidor)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 79)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox2.Size = New System.Drawing.Size(815, 427)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Informação"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(479, 113)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(92, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Campos PARA:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(68, 113)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Campos DE:"
        '
        'lvItem
        '
        Me.lvItem.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.id, Me.Campo})
        Me.lvItem.FullRowSelect = True
        Me.lvItem.GridLines = True
        Me.lvItem.HideSelection = False
        Me.lvItem.Location = New System.Drawing.Point(71, 132)
        Me.lvItem.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lvItem.Name = "lvItem"
        Me.lvItem.Size = New System.Drawing.Size(280, 286)
        Me.lvItem.TabIndex = 8
        Me.lvItem.UseCompatibleStateImageBehavior = False
        Me.lvItem.View = System.Windows.Forms.View.Details
        '
        'id
        '
        Me.id.Text = "ID"
        Me.id.Width = 30
        '
        'Campo
        '
        Me.Campo.Text = "Campos"
        Me.Campo.Width = 200
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(527, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Tabelas:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(527, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Servidor:"
        '
        'cmbTabelaPara
        '
        Me.cmbTabelaPara.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTabelaPara.FormattingEnabled = True
        Me.cmbTabelaPara.Location = New System.Drawing.Point(607, 66)
        Me.cmbTabelaPara.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbTabelaPara.Name = "cmbTabelaPara"
        Me.cmbTabelaPara.Size = New System.Drawing.Size(201, 24)
        Me.cmbTabelaPara.TabIndex = 5
        '
        'cmbservidorPara
        '
        Me.cmbservidorPara.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbservidorPara.FormattingEnabled = True
        Me.cmbservidorPara.Location = New System.Drawing.Point(607, 21)
        Me.cmbservidorPara.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbservidorPara.Name = "cmbservidorPara"
        Me.cmbservidorPara.Size = New System.Drawing.Size(201, 24)
        Me.cmbservidorPara.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Tabelas:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Servidor:"
        '
        'cmbservidor
        '
        Me.cmbservidor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbservidor.FormattingEnabled = True
        Me.cmbservidor.Location = New System.Drawing.Point(88, 21)
        Me.cmbservidor.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbservidor.Name = "cmbservidor"
        Me.cmbservidor.Size = New System.Drawing.Size(201, 24)
        Me.cmbservidor.TabIndex = 0
        '
        'ToolStripEx1
        '
        Me.ToolStripEx1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStripEx1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BttSalvar, Me.ToolStripSeparator3, Me.BttFecha})
        Me.ToolStripEx1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripEx1.Name = "ToolStripEx1"
        Me.ToolStripEx1.Size = New System.Drawing.Size(828, 54)
        Me.ToolStripEx1.TabIndex = 24
        Me.ToolStripEx1.Text = "ToolStripEx1"
        '
        'BttSalvar
        '
        Me.BttSalvar.Image = CType(resources.GetObject("BttSalvar.Image"), System.Drawing.Image)
        Me.BttSalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BttSalvar.Name = "BttSalvar"
        Me.BttSalvar.Size = New System.Drawing.Size(42, 51)
        Me.BttSalvar.Text = "Salvar"
        Me.BttSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 54)
        '
        'BttFecha
        '
        Me.BttFecha.Image = CType(resources.GetObject("BttFecha.Image"), System.Drawing.Image)
        Me.BttFecha.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BttFecha.Name = "BttFecha"
        Me.BttFecha.Size = New System.Drawing.Size(46, 51)
        Me.BttFecha.Text = "Fechar"
        Me.BttFecha.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'frmDEPARA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(828, 512)
        Me.Controls.Add(Me.ToolStripEx1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmDEPARA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fórmulario de geração do DE PARA"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ToolStripEx1.ResumeLayout(False)
        Me.ToolStripEx1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmbTabela As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbTabelaPara As System.Windows.Forms.ComboBox
    Friend WithEvents cmbservidorPara As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbservidor As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lvItem As System.Windows.Forms.ListView
    Friend WithEvents ToolStripEx1 As Financeiro.NET.ToolStripEx
    Friend WithEvents BttSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BttFecha As System.Windows.Forms.ToolStripButton
    Friend WithEvents id As System.Windows.Forms.ColumnHeader
    Friend WithEvents Campo As System.Windows.Forms.ColumnHeader
End Class
End Namespace
