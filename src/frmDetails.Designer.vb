<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDetails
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDetails))
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtDeatils = New System.Windows.Forms.TextBox()
        Me.btnSaveGrid = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Image = My.Resources.Resources.disk_yellow1
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.Image = My.Resources.Resources.return16
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'txtDeatils
        '
        resources.ApplyResources(Me.txtDeatils, "txtDeatils")
        Me.txtDeatils.BackColor = System.Drawing.Color.White
        Me.txtDeatils.ForeColor = System.Drawing.Color.Black
        Me.txtDeatils.Name = "txtDeatils"
        Me.txtDeatils.ReadOnly = True
        '
        'btnSaveGrid
        '
        resources.ApplyResources(Me.btnSaveGrid, "btnSaveGrid")
        Me.btnSaveGrid.Image = My.Resources.Resources.disk_yellow1
        Me.btnSaveGrid.Name = "btnSaveGrid"
        Me.btnSaveGrid.UseVisualStyleBackColor = True
        '
        'frmDetails
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.btnSaveGrid)
        Me.Controls.Add(Me.txtDeatils)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Name = "frmDetails"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSave As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents txtDeatils As TextBox
    Friend WithEvents btnSaveGrid As Button
End Class
