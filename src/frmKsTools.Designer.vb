<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKsTools
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents lblKsCalc As System.Windows.Forms.Label
	Friend WithEvents txtKs As System.Windows.Forms.TextBox
	Friend WithEvents lblL As System.Windows.Forms.Label
	Friend WithEvents lblKs As System.Windows.Forms.Label
	Friend WithEvents txtKs30 As System.Windows.Forms.TextBox
	Friend WithEvents lblKs30 As System.Windows.Forms.Label
	Friend WithEvents lblB As System.Windows.Forms.Label
	Friend WithEvents txtL As System.Windows.Forms.TextBox
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents txtB As System.Windows.Forms.TextBox
	Friend WithEvents lblSoilType As System.Windows.Forms.Label
	Friend WithEvents cmbSoiltype As System.Windows.Forms.ComboBox
	Friend WithEvents c1chartKs As C1.Win.C1Chart.C1Chart
	Friend WithEvents btnCalc1 As System.Windows.Forms.Button
	Friend WithEvents btnCalc2 As System.Windows.Forms.Button
	Friend WithEvents uW1 As System.Windows.Forms.Label
	Friend WithEvents uL2 As System.Windows.Forms.Label
	Friend WithEvents uL1 As System.Windows.Forms.Label
	Friend WithEvents lblKsMod As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKsTools))
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.txtKs = New System.Windows.Forms.TextBox()
		Me.btnCalc2 = New System.Windows.Forms.Button()
		Me.c1chartKs = New C1.Win.C1Chart.C1Chart()
		Me.lblKsMod = New System.Windows.Forms.Label()
		Me.lblKsCalc = New System.Windows.Forms.Label()
		Me.lblL = New System.Windows.Forms.Label()
		Me.lblKs = New System.Windows.Forms.Label()
		Me.txtKs30 = New System.Windows.Forms.TextBox()
		Me.lblKs30 = New System.Windows.Forms.Label()
		Me.lblB = New System.Windows.Forms.Label()
		Me.txtL = New System.Windows.Forms.TextBox()
		Me.GroupBox2 = New System.Windows.Forms.GroupBox()
		Me.btnCalc1 = New System.Windows.Forms.Button()
		Me.cmbSoiltype = New System.Windows.Forms.ComboBox()
		Me.txtB = New System.Windows.Forms.TextBox()
		Me.lblSoilType = New System.Windows.Forms.Label()
		Me.uW1 = New System.Windows.Forms.Label()
		Me.uL2 = New System.Windows.Forms.Label()
		Me.uL1 = New System.Windows.Forms.Label()
		Me.GroupBox1.SuspendLayout()
		CType(Me.c1chartKs, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox2.SuspendLayout()
		Me.SuspendLayout()
		'
		'GroupBox1
		'
		resources.ApplyResources(Me.GroupBox1, "GroupBox1")
		Me.GroupBox1.Controls.Add(Me.txtKs)
		Me.GroupBox1.Controls.Add(Me.btnCalc2)
		Me.GroupBox1.Controls.Add(Me.c1chartKs)
		Me.GroupBox1.Controls.Add(Me.lblKsMod)
		Me.GroupBox1.Controls.Add(Me.lblKsCalc)
		Me.GroupBox1.ForeColor = System.Drawing.Color.Black
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.TabStop = False
		'
		'txtKs
		'
		resources.ApplyResources(Me.txtKs, "txtKs")
		Me.txtKs.BackColor = System.Drawing.Color.White
		Me.txtKs.Name = "txtKs"
		'
		'btnCalc2
		'
		resources.ApplyResources(Me.btnCalc2, "btnCalc2")
		Me.btnCalc2.BackColor = System.Drawing.Color.WhiteSmoke
		Me.btnCalc2.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
		Me.btnCalc2.ForeColor = System.Drawing.Color.Black
		Me.btnCalc2.Name = "btnCalc2"
		Me.btnCalc2.UseVisualStyleBackColor = True
		'
		'c1chartKs
		'
		resources.ApplyResources(Me.c1chartKs, "c1chartKs")
		Me.c1chartKs.BackColor = System.Drawing.Color.White
		Me.c1chartKs.ForeColor = System.Drawing.Color.Green
		Me.c1chartKs.Interaction.Enabled = True
		Me.c1chartKs.Interaction.RotateData = "AxesXY;Alt;Right"
		Me.c1chartKs.Interaction.ScaleData = "AxesXY;Control;Right"
		Me.c1chartKs.Interaction.TranslationData = "AxesXY;Shift;Left"
		Me.c1chartKs.Interaction.ZoomData = "AxesXY;Shift;Right"
		Me.c1chartKs.Name = "c1chartKs"
		Me.c1chartKs.PropBag = resources.GetString("c1chartKs.PropBag")
		Me.c1chartKs.Tag = "Ks modification"
		'
		'lblKsMod
		'
		resources.ApplyResources(Me.lblKsMod, "lblKsMod")
		Me.lblKsMod.BackColor = System.Drawing.Color.Transparent
		Me.lblKsMod.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblKsMod.Name = "lblKsMod"
		Me.lblKsMod.Tag = "color"
		'
		'lblKsCalc
		'
		resources.ApplyResources(Me.lblKsCalc, "lblKsCalc")
		Me.lblKsCalc.BackColor = System.Drawing.Color.Transparent
		Me.lblKsCalc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.lblKsCalc.Name = "lblKsCalc"
		'
		'lblL
		'
		resources.ApplyResources(Me.lblL, "lblL")
		Me.lblL.BackColor = System.Drawing.Color.Transparent
		Me.lblL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.lblL.Name = "lblL"
		'
		'lblKs
		'
		resources.ApplyResources(Me.lblKs, "lblKs")
		Me.lblKs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblKs.Name = "lblKs"
		'
		'txtKs30
		'
		resources.ApplyResources(Me.txtKs30, "txtKs30")
		Me.txtKs30.BackColor = System.Drawing.Color.White
		Me.txtKs30.Name = "txtKs30"
		'
		'lblKs30
		'
		resources.ApplyResources(Me.lblKs30, "lblKs30")
		Me.lblKs30.BackColor = System.Drawing.Color.Transparent
		Me.lblKs30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.lblKs30.Name = "lblKs30"
		'
		'lblB
		'
		resources.ApplyResources(Me.lblB, "lblB")
		Me.lblB.BackColor = System.Drawing.Color.Transparent
		Me.lblB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.lblB.Name = "lblB"
		'
		'txtL
		'
		resources.ApplyResources(Me.txtL, "txtL")
		Me.txtL.BackColor = System.Drawing.Color.White
		Me.txtL.Name = "txtL"
		'
		'GroupBox2
		'
		resources.ApplyResources(Me.GroupBox2, "GroupBox2")
		Me.GroupBox2.Controls.Add(Me.lblKs)
		Me.GroupBox2.Controls.Add(Me.btnCalc1)
		Me.GroupBox2.Controls.Add(Me.cmbSoiltype)
		Me.GroupBox2.Controls.Add(Me.lblKs30)
		Me.GroupBox2.Controls.Add(Me.txtKs30)
		Me.GroupBox2.Controls.Add(Me.txtL)
		Me.GroupBox2.Controls.Add(Me.txtB)
		Me.GroupBox2.Controls.Add(Me.lblSoilType)
		Me.GroupBox2.Controls.Add(Me.lblL)
		Me.GroupBox2.Controls.Add(Me.lblB)
		Me.GroupBox2.Controls.Add(Me.uW1)
		Me.GroupBox2.Controls.Add(Me.uL2)
		Me.GroupBox2.Controls.Add(Me.uL1)
		Me.GroupBox2.ForeColor = System.Drawing.Color.Black
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.TabStop = False
		'
		'btnCalc1
		'
		resources.ApplyResources(Me.btnCalc1, "btnCalc1")
		Me.btnCalc1.BackColor = System.Drawing.Color.WhiteSmoke
		Me.btnCalc1.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
		Me.btnCalc1.ForeColor = System.Drawing.Color.Black
		Me.btnCalc1.Image = My.Resources.Resources.calculator
		Me.btnCalc1.Name = "btnCalc1"
		Me.btnCalc1.UseVisualStyleBackColor = True
		'
		'cmbSoiltype
		'
		resources.ApplyResources(Me.cmbSoiltype, "cmbSoiltype")
		Me.cmbSoiltype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbSoiltype.FormattingEnabled = True
		Me.cmbSoiltype.Items.AddRange(New Object() {resources.GetString("cmbSoiltype.Items"), resources.GetString("cmbSoiltype.Items1")})
		Me.cmbSoiltype.Name = "cmbSoiltype"
		'
		'txtB
		'
		resources.ApplyResources(Me.txtB, "txtB")
		Me.txtB.BackColor = System.Drawing.Color.White
		Me.txtB.Name = "txtB"
		'
		'lblSoilType
		'
		resources.ApplyResources(Me.lblSoilType, "lblSoilType")
		Me.lblSoilType.BackColor = System.Drawing.Color.Transparent
		Me.lblSoilType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.lblSoilType.Name = "lblSoilType"
		'
		'uW1
		'
		resources.ApplyResources(Me.uW1, "uW1")
		Me.uW1.BackColor = System.Drawing.Color.Transparent
		Me.uW1.ForeColor = System.Drawing.Color.Gray
		Me.uW1.Name = "uW1"
		'
		'uL2
		'
		resources.ApplyResources(Me.uL2, "uL2")
		Me.uL2.BackColor = System.Drawing.Color.Transparent
		Me.uL2.ForeColor = System.Drawing.Color.Gray
		Me.uL2.Name = "uL2"
		'
		'uL1
		'
		resources.ApplyResources(Me.uL1, "uL1")
		Me.uL1.BackColor = System.Drawing.Color.Transparent
		Me.uL1.ForeColor = System.Drawing.Color.Gray
		Me.uL1.Name = "uL1"
		'
		'frmKsTools
		'
		resources.ApplyResources(Me, "$this")
		Me.BackColor = System.Drawing.Color.White
		Me.Controls.Add(Me.GroupBox2)
		Me.Controls.Add(Me.GroupBox1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.HelpButton = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmKsTools"
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		CType(Me.c1chartKs, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		Me.ResumeLayout(False)

	End Sub

End Class
