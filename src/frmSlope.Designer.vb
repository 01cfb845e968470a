<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSlope
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSlope))
        Me.lblFi = New System.Windows.Forms.Label()
        Me.txtSoilFi = New System.Windows.Forms.TextBox()
        Me.txtBackslopeAlpha = New System.Windows.Forms.TextBox()
        Me.lblAlpha = New System.Windows.Forms.Label()
        Me.grpInput = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblVH = New System.Windows.Forms.Label()
        Me.lblDeg1 = New System.Windows.Forms.Label()
        Me.lblBeta = New System.Windows.Forms.Label()
        Me.btnCalculate = New System.Windows.Forms.Button()
        Me.lblNs = New System.Windows.Forms.Label()
        Me.lblDeg2 = New System.Windows.Forms.Label()
        Me.uW4 = New System.Windows.Forms.Label()
        Me.uL1 = New System.Windows.Forms.Label()
        Me.uS0 = New System.Windows.Forms.Label()
        Me.txtSafetyFactor = New System.Windows.Forms.TextBox()
        Me.txtSoilDensity = New System.Windows.Forms.TextBox()
        Me.txtSlopeH = New System.Windows.Forms.TextBox()
        Me.txtSoilCoh = New System.Windows.Forms.TextBox()
        Me.lblSafetyFactor = New System.Windows.Forms.Label()
        Me.lblSoilDensity = New System.Windows.Forms.Label()
        Me.lblSlopeHeigth = New System.Windows.Forms.Label()
        Me.lblSoilCoh = New System.Windows.Forms.Label()
        Me.picMAPslope = New System.Windows.Forms.PictureBox()
        Me.grpInput.SuspendLayout()
        CType(Me.picMAPslope, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFi
        '
        resources.ApplyResources(Me.lblFi, "lblFi")
        Me.lblFi.ForeColor = System.Drawing.Color.Black
        Me.lblFi.Name = "lblFi"
        '
        'txtSoilFi
        '
        resources.ApplyResources(Me.txtSoilFi, "txtSoilFi")
        Me.txtSoilFi.Name = "txtSoilFi"
        '
        'txtBackslopeAlpha
        '
        resources.ApplyResources(Me.txtBackslopeAlpha, "txtBackslopeAlpha")
        Me.txtBackslopeAlpha.Name = "txtBackslopeAlpha"
        '
        'lblAlpha
        '
        resources.ApplyResources(Me.lblAlpha, "lblAlpha")
        Me.lblAlpha.ForeColor = System.Drawing.Color.Black
        Me.lblAlpha.Name = "lblAlpha"
        '
        'grpInput
        '
        Me.grpInput.Controls.Add(Me.Label1)
        Me.grpInput.Controls.Add(Me.lblVH)
        Me.grpInput.Controls.Add(Me.lblDeg1)
        Me.grpInput.Controls.Add(Me.lblBeta)
        Me.grpInput.Controls.Add(Me.btnCalculate)
        Me.grpInput.Controls.Add(Me.lblNs)
        Me.grpInput.Controls.Add(Me.lblDeg2)
        Me.grpInput.Controls.Add(Me.uW4)
        Me.grpInput.Controls.Add(Me.uL1)
        Me.grpInput.Controls.Add(Me.uS0)
        Me.grpInput.Controls.Add(Me.txtSafetyFactor)
        Me.grpInput.Controls.Add(Me.txtSoilDensity)
        Me.grpInput.Controls.Add(Me.txtSlopeH)
        Me.grpInput.Controls.Add(Me.txtBackslopeAlpha)
        Me.grpInput.Controls.Add(Me.txtSoilCoh)
        Me.grpInput.Controls.Add(Me.txtSoilFi)
        Me.grpInput.Controls.Add(Me.lblSafetyFactor)
        Me.grpInput.Controls.Add(Me.lblSoilDensity)
        Me.grpInput.Controls.Add(Me.lblSlopeHeigth)
        Me.grpInput.Controls.Add(Me.lblAlpha)
        Me.grpInput.Controls.Add(Me.lblSoilCoh)
        Me.grpInput.Controls.Add(Me.lblFi)
        Me.grpInput.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.grpInput, "grpInput")
        Me.grpInput.Name = "grpInput"
        Me.grpInput.TabStop = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Name = "Label1"
        '
        'lblVH
        '
        resources.ApplyResources(Me.lblVH, "lblVH")
        Me.lblVH.ForeColor = System.Drawing.Color.Purple
        Me.lblVH.Name = "lblVH"
        '
        'lblDeg1
        '
        resources.ApplyResources(Me.lblDeg1, "lblDeg1")
        Me.lblDeg1.BackColor = System.Drawing.Color.Transparent
        Me.lblDeg1.ForeColor = System.Drawing.Color.Gray
        Me.lblDeg1.Name = "lblDeg1"
        '
        'lblBeta
        '
        resources.ApplyResources(Me.lblBeta, "lblBeta")
        Me.lblBeta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBeta.Name = "lblBeta"
        '
        'btnCalculate
        '
        resources.ApplyResources(Me.btnCalculate, "btnCalculate")
        Me.btnCalculate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnCalculate.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnCalculate.ForeColor = System.Drawing.Color.Black
        Me.btnCalculate.Image = My.Resources.Resources.calculator
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.UseVisualStyleBackColor = True
        '
        'lblNs
        '
        resources.ApplyResources(Me.lblNs, "lblNs")
        Me.lblNs.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblNs.Name = "lblNs"
        '
        'lblDeg2
        '
        resources.ApplyResources(Me.lblDeg2, "lblDeg2")
        Me.lblDeg2.BackColor = System.Drawing.Color.Transparent
        Me.lblDeg2.ForeColor = System.Drawing.Color.Gray
        Me.lblDeg2.Name = "lblDeg2"
        '
        'uW4
        '
        resources.ApplyResources(Me.uW4, "uW4")
        Me.uW4.BackColor = System.Drawing.Color.Transparent
        Me.uW4.ForeColor = System.Drawing.Color.Gray
        Me.uW4.Name = "uW4"
        '
        'uL1
        '
        resources.ApplyResources(Me.uL1, "uL1")
        Me.uL1.BackColor = System.Drawing.Color.Transparent
        Me.uL1.ForeColor = System.Drawing.Color.Gray
        Me.uL1.Name = "uL1"
        '
        'uS0
        '
        resources.ApplyResources(Me.uS0, "uS0")
        Me.uS0.BackColor = System.Drawing.Color.Transparent
        Me.uS0.ForeColor = System.Drawing.Color.Gray
        Me.uS0.Name = "uS0"
        '
        'txtSafetyFactor
        '
        resources.ApplyResources(Me.txtSafetyFactor, "txtSafetyFactor")
        Me.txtSafetyFactor.Name = "txtSafetyFactor"
        '
        'txtSoilDensity
        '
        resources.ApplyResources(Me.txtSoilDensity, "txtSoilDensity")
        Me.txtSoilDensity.Name = "txtSoilDensity"
        '
        'txtSlopeH
        '
        resources.ApplyResources(Me.txtSlopeH, "txtSlopeH")
        Me.txtSlopeH.Name = "txtSlopeH"
        '
        'txtSoilCoh
        '
        resources.ApplyResources(Me.txtSoilCoh, "txtSoilCoh")
        Me.txtSoilCoh.Name = "txtSoilCoh"
        '
        'lblSafetyFactor
        '
        Me.lblSafetyFactor.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.lblSafetyFactor, "lblSafetyFactor")
        Me.lblSafetyFactor.Name = "lblSafetyFactor"
        '
        'lblSoilDensity
        '
        Me.lblSoilDensity.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.lblSoilDensity, "lblSoilDensity")
        Me.lblSoilDensity.Name = "lblSoilDensity"
        '
        'lblSlopeHeigth
        '
        Me.lblSlopeHeigth.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.lblSlopeHeigth, "lblSlopeHeigth")
        Me.lblSlopeHeigth.Name = "lblSlopeHeigth"
        '
        'lblSoilCoh
        '
        Me.lblSoilCoh.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.lblSoilCoh, "lblSoilCoh")
        Me.lblSoilCoh.Name = "lblSoilCoh"
        '
        'picMAPslope
        '
        Me.picMAPslope.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.picMAPslope, "picMAPslope")
        Me.picMAPslope.Name = "picMAPslope"
        Me.picMAPslope.TabStop = False
        Me.picMAPslope.Tag = "xc"
        '
        'frmSlope
        '
        Me.AcceptButton = Me.btnCalculate
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.picMAPslope)
        Me.Controls.Add(Me.grpInput)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSlope"
        Me.grpInput.ResumeLayout(False)
        Me.grpInput.PerformLayout()
        CType(Me.picMAPslope, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblFi As System.Windows.Forms.Label
    Friend WithEvents txtSoilFi As System.Windows.Forms.TextBox
    Friend WithEvents txtBackslopeAlpha As System.Windows.Forms.TextBox
    Friend WithEvents lblAlpha As System.Windows.Forms.Label
    Friend WithEvents grpInput As System.Windows.Forms.GroupBox
    Friend WithEvents txtSoilCoh As System.Windows.Forms.TextBox
    Friend WithEvents lblSoilCoh As System.Windows.Forms.Label
    Friend WithEvents txtSlopeH As System.Windows.Forms.TextBox
    Friend WithEvents lblSlopeHeigth As System.Windows.Forms.Label
    Friend WithEvents txtSoilDensity As System.Windows.Forms.TextBox
    Friend WithEvents lblSoilDensity As System.Windows.Forms.Label
    Friend WithEvents picMAPslope As System.Windows.Forms.PictureBox
    Friend WithEvents lblBeta As System.Windows.Forms.Label
    Friend WithEvents lblNs As System.Windows.Forms.Label
    Friend WithEvents txtSafetyFactor As System.Windows.Forms.TextBox
    Friend WithEvents lblSafetyFactor As System.Windows.Forms.Label
    Friend WithEvents btnCalculate As System.Windows.Forms.Button
    Friend WithEvents uW4 As System.Windows.Forms.Label
    Friend WithEvents uL1 As System.Windows.Forms.Label
    Friend WithEvents uS0 As System.Windows.Forms.Label
    Friend WithEvents lblDeg1 As System.Windows.Forms.Label
    Friend WithEvents lblDeg2 As System.Windows.Forms.Label
    Friend WithEvents lblVH As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
