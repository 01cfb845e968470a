<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated(), System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1726")> _
Partial Class frmPMT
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPMT))
        Me.lblGWL = New System.Windows.Forms.Label()
        Me.txtGWL = New System.Windows.Forms.TextBox()
        Me.lblDepth = New System.Windows.Forms.Label()
        Me.txtDepth = New System.Windows.Forms.TextBox()
        Me.lblMu = New System.Windows.Forms.Label()
        Me.txtMu = New System.Windows.Forms.TextBox()
        Me.uV1 = New System.Windows.Forms.Label()
        Me.lblDia = New System.Windows.Forms.Label()
        Me.txtV0 = New System.Windows.Forms.TextBox()
        Me.cmbProbeType = New System.Windows.Forms.ComboBox()
        Me.lblProbeType = New System.Windows.Forms.Label()
        Me.lblV0 = New System.Windows.Forms.Label()
        Me.lnkProbes = New System.Windows.Forms.LinkLabel()
        Me.txtPoints = New System.Windows.Forms.DomainUpDown()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkForce = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgPV = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.uL2 = New System.Windows.Forms.Label()
        Me.dgCal = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.uL1 = New System.Windows.Forms.Label()
        Me.lblResult = New System.Windows.Forms.Label()
        Me.chPMT = New C1.Win.C1Chart.C1Chart()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgPV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgCal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chPMT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblGWL
        '
        Me.lblGWL.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblGWL, "lblGWL")
        Me.lblGWL.ForeColor = System.Drawing.Color.Black
        Me.lblGWL.Name = "lblGWL"
        '
        'txtGWL
        '
        Me.txtGWL.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtGWL, "txtGWL")
        Me.txtGWL.Name = "txtGWL"
        '
        'lblDepth
        '
        Me.lblDepth.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblDepth, "lblDepth")
        Me.lblDepth.ForeColor = System.Drawing.Color.Black
        Me.lblDepth.Name = "lblDepth"
        '
        'txtDepth
        '
        Me.txtDepth.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtDepth, "txtDepth")
        Me.txtDepth.Name = "txtDepth"
        '
        'lblMu
        '
        resources.ApplyResources(Me.lblMu, "lblMu")
        Me.lblMu.BackColor = System.Drawing.Color.Transparent
        Me.lblMu.ForeColor = System.Drawing.Color.Black
        Me.lblMu.Name = "lblMu"
        '
        'txtMu
        '
        Me.txtMu.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtMu, "txtMu")
        Me.txtMu.Name = "txtMu"
        '
        'uV1
        '
        resources.ApplyResources(Me.uV1, "uV1")
        Me.uV1.BackColor = System.Drawing.Color.Transparent
        Me.uV1.ForeColor = System.Drawing.Color.Gray
        Me.uV1.Name = "uV1"
        Me.uV1.Tag = "XC"
        '
        'lblDia
        '
        resources.ApplyResources(Me.lblDia, "lblDia")
        Me.lblDia.ForeColor = System.Drawing.Color.Black
        Me.lblDia.Name = "lblDia"
        '
        'txtV0
        '
        Me.txtV0.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtV0, "txtV0")
        Me.txtV0.Name = "txtV0"
        '
        'cmbProbeType
        '
        Me.cmbProbeType.BackColor = System.Drawing.Color.White
        Me.cmbProbeType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbProbeType, "cmbProbeType")
        Me.cmbProbeType.Name = "cmbProbeType"
        '
        'lblProbeType
        '
        resources.ApplyResources(Me.lblProbeType, "lblProbeType")
        Me.lblProbeType.ForeColor = System.Drawing.Color.Black
        Me.lblProbeType.Name = "lblProbeType"
        '
        'lblV0
        '
        resources.ApplyResources(Me.lblV0, "lblV0")
        Me.lblV0.ForeColor = System.Drawing.Color.Black
        Me.lblV0.Name = "lblV0"
        '
        'lnkProbes
        '
        resources.ApplyResources(Me.lnkProbes, "lnkProbes")
        Me.lnkProbes.Image = My.Resources.open16
        Me.lnkProbes.Name = "lnkProbes"
        Me.lnkProbes.TabStop = True
        Me.lnkProbes.UseCompatibleTextRendering = True
        '
        'txtPoints
        '
        resources.ApplyResources(Me.txtPoints, "txtPoints")
        Me.txtPoints.Name = "txtPoints"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.lblDia)
        Me.GroupBox4.Controls.Add(Me.txtPoints)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.chkForce)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.uV1)
        Me.GroupBox4.Controls.Add(Me.dgPV)
        Me.GroupBox4.Controls.Add(Me.uL2)
        Me.GroupBox4.Controls.Add(Me.dgCal)
        Me.GroupBox4.Controls.Add(Me.uL1)
        Me.GroupBox4.Controls.Add(Me.txtV0)
        Me.GroupBox4.Controls.Add(Me.lblV0)
        Me.GroupBox4.Controls.Add(Me.txtGWL)
        Me.GroupBox4.Controls.Add(Me.cmbProbeType)
        Me.GroupBox4.Controls.Add(Me.lblProbeType)
        Me.GroupBox4.Controls.Add(Me.lblGWL)
        Me.GroupBox4.Controls.Add(Me.txtDepth)
        Me.GroupBox4.Controls.Add(Me.lnkProbes)
        Me.GroupBox4.Controls.Add(Me.lblMu)
        Me.GroupBox4.Controls.Add(Me.txtMu)
        Me.GroupBox4.Controls.Add(Me.lblDepth)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(0, 64, 0)
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(0, 64, 0)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64)
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Maroon
        Me.Label4.Name = "Label4"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.Label3.Name = "Label3"
        '
        'chkForce
        '
        resources.ApplyResources(Me.chkForce, "chkForce")
        Me.chkForce.BackColor = System.Drawing.Color.Transparent
        Me.chkForce.ForeColor = System.Drawing.Color.FromArgb(0, 64, 64)
        Me.chkForce.Name = "chkForce"
        Me.chkForce.UseVisualStyleBackColor = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.Label2.Name = "Label2"
        '
        'dgPV
        '
        Me.dgPV.AllowAddNew = True
        Me.dgPV.AllowDelete = True
        resources.ApplyResources(Me.dgPV, "dgPV")
        Me.dgPV.BackColor = System.Drawing.Color.FromArgb(246, 246, 246)
        Me.dgPV.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
        Me.dgPV.ExtendLastCol = True
        Me.dgPV.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.dgPV.Name = "dgPV"
        Me.dgPV.Rows.DefaultSize = 19
        Me.dgPV.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgPV.ScrollOptions = C1.Win.C1FlexGrid.ScrollFlags.DelayedScroll
        Me.dgPV.StyleInfo = resources.GetString("dgPV.StyleInfo")
        Me.dgPV.Tag = "xc"
        '
        'uL2
        '
        resources.ApplyResources(Me.uL2, "uL2")
        Me.uL2.BackColor = System.Drawing.Color.Transparent
        Me.uL2.ForeColor = System.Drawing.Color.Gray
        Me.uL2.Name = "uL2"
        Me.uL2.Tag = "XC"
        '
        'dgCal
        '
        Me.dgCal.AllowAddNew = True
        Me.dgCal.AllowDelete = True
        resources.ApplyResources(Me.dgCal, "dgCal")
        Me.dgCal.BackColor = System.Drawing.Color.FromArgb(246, 246, 246)
        Me.dgCal.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
        Me.dgCal.ExtendLastCol = True
        Me.dgCal.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.dgCal.Name = "dgCal"
        Me.dgCal.Rows.DefaultSize = 19
        Me.dgCal.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgCal.ScrollOptions = C1.Win.C1FlexGrid.ScrollFlags.DelayedScroll
        Me.dgCal.StyleInfo = resources.GetString("dgCal.StyleInfo")
        Me.dgCal.Tag = "xc"
        '
        'uL1
        '
        resources.ApplyResources(Me.uL1, "uL1")
        Me.uL1.BackColor = System.Drawing.Color.Transparent
        Me.uL1.ForeColor = System.Drawing.Color.Gray
        Me.uL1.Name = "uL1"
        Me.uL1.Tag = "XC"
        '
        'lblResult
        '
        resources.ApplyResources(Me.lblResult, "lblResult")
        Me.lblResult.BackColor = System.Drawing.Color.Transparent
        Me.lblResult.ForeColor = System.Drawing.Color.Blue
        Me.lblResult.Name = "lblResult"
        '
        'chPMT
        '
        resources.ApplyResources(Me.chPMT, "chPMT")
        Me.chPMT.BackColor = System.Drawing.Color.Transparent
        Me.chPMT.ForeColor = System.Drawing.Color.Green
        Me.chPMT.Interaction.Enabled = True
        Me.chPMT.Interaction.RotateData = "AxesXY;Alt;Right"
        Me.chPMT.Interaction.ScaleData = "AxesXY;Control;Right"
        Me.chPMT.Interaction.TranslationData = "AxesXY;Shift;Left"
        Me.chPMT.Interaction.ZoomData = "AxesXY;Shift;Right"
        Me.chPMT.Name = "chPMT"
        Me.chPMT.PropBag = resources.GetString("chPMT.PropBag")
        Me.chPMT.Tag = "Pressuremeter Test"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.chPMT)
        Me.GroupBox1.Controls.Add(Me.lblResult)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'frmPMT
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPMT"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.dgPV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgCal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chPMT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblMu As System.Windows.Forms.Label
    Friend WithEvents txtMu As System.Windows.Forms.TextBox
    Friend WithEvents cmbProbeType As System.Windows.Forms.ComboBox
    Friend WithEvents lblProbeType As System.Windows.Forms.Label
    Friend WithEvents lblV0 As System.Windows.Forms.Label
    Friend WithEvents txtV0 As System.Windows.Forms.TextBox
    Friend WithEvents lblDepth As System.Windows.Forms.Label
    Friend WithEvents txtDepth As System.Windows.Forms.TextBox
    Friend WithEvents lblDia As System.Windows.Forms.Label
    Friend WithEvents txtPoints As System.Windows.Forms.DomainUpDown
    Friend WithEvents lblGWL As System.Windows.Forms.Label
    Friend WithEvents txtGWL As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chPMT As C1.Win.C1Chart.C1Chart
    Friend WithEvents lblResult As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkForce As System.Windows.Forms.CheckBox
    Friend WithEvents uL1 As System.Windows.Forms.Label
    Friend WithEvents lnkProbes As System.Windows.Forms.LinkLabel
    Friend WithEvents uV1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgCal As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents dgPV As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents uL2 As System.Windows.Forms.Label
End Class
