' Financeiro.NET.frmSelecionarRegional: asks, while the main window loads, which company (table
' empresa) the session works for; sets modLocal.intIdEmpresa and the main window's company label.
Imports Modulos

Namespace Financeiro.NET

    Public Class frmSelecionarRegional
        Inherits Form

        Friend WithEvents cmbEmpresa As ComboBox
        Friend WithEvents btOK As Button
        Friend WithEvents btCancelar As Button

        ''' <summary>
        ''' Builds the dialog in code: a read-only company list plus OK and Cancel, fixed-size and
        ''' centred on its owner.
        ''' </summary>
        Public Sub New()
            Me.Text = "Selecionar Empresa"
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.StartPosition = FormStartPosition.CenterParent
            Me.ClientSize = New Size(360, 110)

            Dim lblEmpresa As New Label With {.Text = "Empresa:", .Location = New Point(16, 20), .AutoSize = True}
            cmbEmpresa = New ComboBox With {.Name = "cmbEmpresa", .DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(90, 16), .Width = 254}
            btOK = New Button With {.Text = "OK", .Location = New Point(168, 66), .Width = 84}
            btCancelar = New Button With {.Text = "Cancelar", .Location = New Point(260, 66), .Width = 84}
            Me.Controls.AddRange(New Control() {lblEmpresa, cmbEmpresa, btOK, btCancelar})
            ' Enter triggers OK and Esc triggers Cancel.
            Me.AcceptButton = btOK
            Me.CancelButton = btCancelar
        End Sub

        Private Sub frmSelecionarRegional_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            CarregarEmpresas(cmbEmpresa)
            ' Preselects the first company so OK works at once. With none loaded, SelectedIndex
            ' stays -1 and OK refuses.
            If cmbEmpresa.Items.Count > 0 Then cmbEmpresa.SelectedIndex = 0
        End Sub

        Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
            If cmbEmpresa.SelectedIndex < 0 Then
                MsgBox("Selecione a empresa.", MsgBoxStyle.Exclamation, "Atenção")
                Exit Sub
            End If
            Dim rs As New ADODB.Recordset
            ' The company is found again by its displayed name. Ordering by id makes the lowest id
            ' win when two companies share a name, since only the current (first) record is read.
            If ConsultarParametros("SELECT `id_empresa`, `razao_social` FROM `empresa` WHERE `razao_social` = ? ORDER BY `id_empresa`", rs, cmbEmpresa.Text) AndAlso rs.RecordCount > 0 Then
                ' intIdEmpresa is module-level state, not a field of this dialog, so the choice
                ' outlives it.
                intIdEmpresa = rs.Fields("id_empresa").Value
                Dim principal As frmPrincipal = TryCast(Me.Owner, frmPrincipal)
                ' When ShowDialog got no owner, it falls back to frmPrincipal's default instance.
                If principal Is Nothing Then principal = frmPrincipal
                principal.labelNomeEmpresa.Text = rs.Fields("razao_social").Value.ToString
                rs.Close()
            End If
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End Sub

        Private Sub btCancelar_Click(sender As Object, e As EventArgs) Handles btCancelar.Click
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End Sub
    End Class

End Namespace
