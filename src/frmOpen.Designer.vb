<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOpen
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOpen))
        Me.lnkPrint = New System.Windows.Forms.LinkLabel()
        Me.lnkDelete = New System.Windows.Forms.LinkLabel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnBearing = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPLT = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPMT = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnLIQ = New System.Windows.Forms.ToolStripButton()
        Me.dgInfo1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.btnLoadProject = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dgInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lnkPrint
        '
        resources.ApplyResources(Me.lnkPrint, "lnkPrint")
        Me.lnkPrint.Image = Global.Peysanj.My.Resources.Resources.print16
        Me.lnkPrint.Name = "lnkPrint"
        Me.lnkPrint.TabStop = True
        Me.lnkPrint.UseCompatibleTextRendering = True
        '
        'lnkDelete
        '
        resources.ApplyResources(Me.lnkDelete, "lnkDelete")
        Me.lnkDelete.Image = Global.Peysanj.My.Resources.Resources.delete16
        Me.lnkDelete.Name = "lnkDelete"
        Me.lnkDelete.TabStop = True
        Me.lnkDelete.UseCompatibleTextRendering = True
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnSave.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnSave.ForeColor = System.Drawing.Color.Black
        Me.btnSave.Image = Global.Peysanj.My.Resources.Resources.disk_yellow1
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
        Me.btnCancel.Image = Global.Peysanj.My.Resources.Resources.return16
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnBearing, Me.ToolStripSeparator1, Me.btnPLT, Me.ToolStripSeparator2, Me.btnPMT, Me.ToolStripSeparator3, Me.btnLIQ})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'btnBearing
        '
        Me.btnBearing.Checked = True
        Me.btnBearing.CheckOnClick = True
        Me.btnBearing.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.btnBearing, "btnBearing")
        Me.btnBearing.Name = "btnBearing"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'btnPLT
        '
        Me.btnPLT.CheckOnClick = True
        resources.ApplyResources(Me.btnPLT, "btnPLT")
        Me.btnPLT.Name = "btnPLT"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'btnPMT
        '
        Me.btnPMT.CheckOnClick = True
        resources.ApplyResources(Me.btnPMT, "btnPMT")
        Me.btnPMT.Name = "btnPMT"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'btnLIQ
        '
        Me.btnLIQ.CheckOnClick = True
        resources.ApplyResources(Me.btnLIQ, "btnLIQ")
        Me.btnLIQ.Name = "btnLIQ"
        '
        'dgInfo1
        '
        Me.dgInfo1.AllowAddNew = True
        Me.dgInfo1.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.dgInfo1.AllowResizing = CType(5, C1.Win.C1FlexGrid.AllowResizingEnum)
        resources.ApplyResources(Me.dgInfo1, "dgInfo1")
        Me.dgInfo1.AutoClipboard = True
        Me.dgInfo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.dgInfo1.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
        Me.dgInfo1.CausesValidation = False
        Me.dgInfo1.ExtendLastCol = True
        Me.dgInfo1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dgInfo1.Name = "dgInfo1"
        Me.dgInfo1.Rows.Count = 1
        Me.dgInfo1.Rows.DefaultSize = 19
        Me.dgInfo1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgInfo1.ScrollOptions = C1.Win.C1FlexGrid.ScrollFlags.DelayedScroll
        Me.dgInfo1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.dgInfo1.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.dgInfo1.StyleInfo = resources.GetString("dgInfo1.StyleInfo")
        '
        'btnLoadProject
        '
        resources.ApplyResources(Me.btnLoadProject, "btnLoadProject")
        Me.btnLoadProject.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnLoadProject.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnLoadProject.ForeColor = System.Drawing.Color.Black
        Me.btnLoadProject.Image = Global.Peysanj.My.Resources.Resources.fl_25
        Me.btnLoadProject.Name = "btnLoadProject"
        Me.btnLoadProject.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'frmOpen
        '
        Me.AcceptButton = Me.btnLoadProject
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnLoadProject)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lnkPrint)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.lnkDelete)
        Me.Controls.Add(Me.dgInfo1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOpen"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dgInfo1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnBearing As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPLT As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPMT As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnLIQ As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lnkDelete As System.Windows.Forms.LinkLabel
    Friend WithEvents dgInfo1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btnLoadProject As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lnkPrint As System.Windows.Forms.LinkLabel
End Class
