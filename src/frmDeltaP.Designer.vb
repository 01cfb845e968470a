<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeltaP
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
    Friend WithEvents uL3 As System.Windows.Forms.Label
    Friend WithEvents uL2 As System.Windows.Forms.Label
    Friend WithEvents uSL1 As System.Windows.Forms.Label
    Friend WithEvents uL1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents uL5 As System.Windows.Forms.Label
    Friend WithEvents uS2 As System.Windows.Forms.Label
    Friend WithEvents uL4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDeltaP))
        Me.grpFooting = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbMethods = New System.Windows.Forms.ComboBox()
        Me.lblMethods = New System.Windows.Forms.Label()
        Me.uL4 = New System.Windows.Forms.Label()
        Me.uL5 = New System.Windows.Forms.Label()
        Me.uS2 = New System.Windows.Forms.Label()
        Me.lblL = New System.Windows.Forms.Label()
        Me.lblB = New System.Windows.Forms.Label()
        Me.lblQ = New System.Windows.Forms.Label()
        Me.txtL = New System.Windows.Forms.TextBox()
        Me.txtQ = New System.Windows.Forms.TextBox()
        Me.txtB = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.c1chartDP = New C1.Win.C1Chart.C1Chart()
        Me.optWallSpread = New System.Windows.Forms.RadioButton()
        Me.optWallLinear = New System.Windows.Forms.RadioButton()
        Me.txtGamma = New System.Windows.Forms.TextBox()
        Me.txtFi = New System.Windows.Forms.TextBox()
        Me.txtWallB = New System.Windows.Forms.TextBox()
        Me.txtWallQ = New System.Windows.Forms.TextBox()
        Me.txtX = New System.Windows.Forms.TextBox()
        Me.txtWallH = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblWallQ = New System.Windows.Forms.Label()
        Me.lblWallB = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.grpWall = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.uSL1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.uL3 = New System.Windows.Forms.Label()
        Me.uL2 = New System.Windows.Forms.Label()
        Me.uL1 = New System.Windows.Forms.Label()
        Me.imgWall = New System.Windows.Forms.PictureBox()
        Me.btnCalc = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.grpFooting.SuspendLayout()
        CType(Me.c1chartDP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpWall.SuspendLayout()
        CType(Me.imgWall, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpFooting
        '
        Me.grpFooting.BackColor = System.Drawing.Color.Transparent
        Me.grpFooting.Controls.Add(Me.Label9)
        Me.grpFooting.Controls.Add(Me.cmbMethods)
        Me.grpFooting.Controls.Add(Me.lblMethods)
        Me.grpFooting.Controls.Add(Me.uL4)
        Me.grpFooting.Controls.Add(Me.uL5)
        Me.grpFooting.Controls.Add(Me.uS2)
        Me.grpFooting.Controls.Add(Me.lblL)
        Me.grpFooting.Controls.Add(Me.lblB)
        Me.grpFooting.Controls.Add(Me.lblQ)
        Me.grpFooting.Controls.Add(Me.txtL)
        Me.grpFooting.Controls.Add(Me.txtQ)
        Me.grpFooting.Controls.Add(Me.txtB)
        Me.grpFooting.ForeColor = System.Drawing.Color.FromArgb(128, 64, 0)
        resources.ApplyResources(Me.grpFooting, "grpFooting")
        Me.grpFooting.Name = "grpFooting"
        Me.grpFooting.TabStop = False
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'cmbMethods
        '
        resources.ApplyResources(Me.cmbMethods, "cmbMethods")
        Me.cmbMethods.BackColor = System.Drawing.Color.White
        Me.cmbMethods.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMethods.Items.AddRange(New Object() {resources.GetString("cmbMethods.Items"), resources.GetString("cmbMethods.Items1")})
        Me.cmbMethods.Name = "cmbMethods"
        '
        'lblMethods
        '
        resources.ApplyResources(Me.lblMethods, "lblMethods")
        Me.lblMethods.ForeColor = System.Drawing.Color.Black
        Me.lblMethods.Name = "lblMethods"
        Me.lblMethods.Tag = "XC"
        '
        'uL4
        '
        resources.ApplyResources(Me.uL4, "uL4")
        Me.uL4.ForeColor = System.Drawing.Color.Gray
        Me.uL4.Name = "uL4"
        '
        'uL5
        '
        resources.ApplyResources(Me.uL5, "uL5")
        Me.uL5.ForeColor = System.Drawing.Color.Gray
        Me.uL5.Name = "uL5"
        '
        'uS2
        '
        resources.ApplyResources(Me.uS2, "uS2")
        Me.uS2.ForeColor = System.Drawing.Color.Gray
        Me.uS2.Name = "uS2"
        '
        'lblL
        '
        resources.ApplyResources(Me.lblL, "lblL")
        Me.lblL.ForeColor = System.Drawing.Color.Black
        Me.lblL.Name = "lblL"
        '
        'lblB
        '
        resources.ApplyResources(Me.lblB, "lblB")
        Me.lblB.ForeColor = System.Drawing.Color.Black
        Me.lblB.Name = "lblB"
        '
        'lblQ
        '
        resources.ApplyResources(Me.lblQ, "lblQ")
        Me.lblQ.ForeColor = System.Drawing.Color.Black
        Me.lblQ.Name = "lblQ"
        '
        'txtL
        '
        Me.txtL.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtL, "txtL")
        Me.txtL.Name = "txtL"
        '
        'txtQ
        '
        Me.txtQ.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtQ, "txtQ")
        Me.txtQ.Name = "txtQ"
        '
        'txtB
        '
        Me.txtB.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtB, "txtB")
        Me.txtB.Name = "txtB"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Name = "Label8"
        '
        'c1chartDP
        '
        resources.ApplyResources(Me.c1chartDP, "c1chartDP")
        Me.c1chartDP.BackColor = System.Drawing.Color.White
        Me.c1chartDP.ForeColor = System.Drawing.Color.Green
        Me.c1chartDP.Interaction.Enabled = True
        Me.c1chartDP.Interaction.RotateData = "AxesXY;Alt;Right"
        Me.c1chartDP.Interaction.ScaleData = "AxesXY;Control;Right"
        Me.c1chartDP.Interaction.TranslationData = "AxesXY;Shift;Left"
        Me.c1chartDP.Interaction.ZoomData = "AxesXY;Shift;Right"
        Me.c1chartDP.Name = "c1chartDP"
        Me.c1chartDP.PropBag = resources.GetString("c1chartDP.PropBag")
        Me.c1chartDP.Tag = "Stress Distribution"
        '
        'optWallSpread
        '
        resources.ApplyResources(Me.optWallSpread, "optWallSpread")
        Me.optWallSpread.ForeColor = System.Drawing.Color.Black
        Me.optWallSpread.Name = "optWallSpread"
        Me.optWallSpread.TabStop = True
        Me.optWallSpread.UseVisualStyleBackColor = True
        '
        'optWallLinear
        '
        resources.ApplyResources(Me.optWallLinear, "optWallLinear")
        Me.optWallLinear.Checked = True
        Me.optWallLinear.ForeColor = System.Drawing.Color.Black
        Me.optWallLinear.Name = "optWallLinear"
        Me.optWallLinear.TabStop = True
        Me.optWallLinear.UseVisualStyleBackColor = True
        '
        'txtGamma
        '
        Me.txtGamma.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtGamma, "txtGamma")
        Me.txtGamma.Name = "txtGamma"
        '
        'txtFi
        '
        Me.txtFi.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtFi, "txtFi")
        Me.txtFi.Name = "txtFi"
        '
        'txtWallB
        '
        Me.txtWallB.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtWallB, "txtWallB")
        Me.txtWallB.Name = "txtWallB"
        '
        'txtWallQ
        '
        Me.txtWallQ.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtWallQ, "txtWallQ")
        Me.txtWallQ.Name = "txtWallQ"
        '
        'txtX
        '
        Me.txtX.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtX, "txtX")
        Me.txtX.Name = "txtX"
        '
        'txtWallH
        '
        Me.txtWallH.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtWallH, "txtWallH")
        Me.txtWallH.Name = "txtWallH"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Name = "Label4"
        '
        'lblWallQ
        '
        resources.ApplyResources(Me.lblWallQ, "lblWallQ")
        Me.lblWallQ.ForeColor = System.Drawing.Color.Black
        Me.lblWallQ.Name = "lblWallQ"
        '
        'lblWallB
        '
        resources.ApplyResources(Me.lblWallB, "lblWallB")
        Me.lblWallB.ForeColor = System.Drawing.Color.Black
        Me.lblWallB.Name = "lblWallB"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Name = "Label5"
        '
        'grpWall
        '
        Me.grpWall.BackColor = System.Drawing.Color.White
        Me.grpWall.Controls.Add(Me.Label1)
        Me.grpWall.Controls.Add(Me.txtGamma)
        Me.grpWall.Controls.Add(Me.txtWallQ)
        Me.grpWall.Controls.Add(Me.uSL1)
        Me.grpWall.Controls.Add(Me.txtWallH)
        Me.grpWall.Controls.Add(Me.txtX)
        Me.grpWall.Controls.Add(Me.txtWallB)
        Me.grpWall.Controls.Add(Me.Label5)
        Me.grpWall.Controls.Add(Me.Label6)
        Me.grpWall.Controls.Add(Me.Label7)
        Me.grpWall.Controls.Add(Me.uL3)
        Me.grpWall.Controls.Add(Me.uL2)
        Me.grpWall.Controls.Add(Me.uL1)
        Me.grpWall.Controls.Add(Me.optWallSpread)
        Me.grpWall.Controls.Add(Me.optWallLinear)
        Me.grpWall.Controls.Add(Me.lblWallB)
        Me.grpWall.Controls.Add(Me.Label3)
        Me.grpWall.Controls.Add(Me.Label4)
        Me.grpWall.Controls.Add(Me.lblWallQ)
        Me.grpWall.Controls.Add(Me.imgWall)
        Me.grpWall.Controls.Add(Me.txtFi)
        Me.grpWall.Controls.Add(Me.Label2)
        Me.grpWall.Controls.Add(Me.Label8)
        Me.grpWall.ForeColor = System.Drawing.Color.FromArgb(128, 64, 0)
        resources.ApplyResources(Me.grpWall, "grpWall")
        Me.grpWall.Name = "grpWall"
        Me.grpWall.TabStop = False
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'uSL1
        '
        resources.ApplyResources(Me.uSL1, "uSL1")
        Me.uSL1.ForeColor = System.Drawing.Color.Gray
        Me.uSL1.Name = "uSL1"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.Gray
        Me.Label7.Name = "Label7"
        '
        'uL3
        '
        resources.ApplyResources(Me.uL3, "uL3")
        Me.uL3.ForeColor = System.Drawing.Color.Gray
        Me.uL3.Name = "uL3"
        '
        'uL2
        '
        resources.ApplyResources(Me.uL2, "uL2")
        Me.uL2.ForeColor = System.Drawing.Color.Gray
        Me.uL2.Name = "uL2"
        '
        'uL1
        '
        resources.ApplyResources(Me.uL1, "uL1")
        Me.uL1.ForeColor = System.Drawing.Color.Gray
        Me.uL1.Name = "uL1"
        '
        'imgWall
        '
        resources.ApplyResources(Me.imgWall, "imgWall")
        Me.imgWall.BackColor = System.Drawing.Color.White
        Me.imgWall.Name = "imgWall"
        Me.imgWall.TabStop = False
        '
        'btnCalc
        '
        resources.ApplyResources(Me.btnCalc, "btnCalc")
        Me.btnCalc.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnCalc.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnCalc.ForeColor = System.Drawing.Color.Black
        Me.btnCalc.Image = My.Resources.calculator
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnOK.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnOK.ForeColor = System.Drawing.Color.Black
        Me.btnOK.Image = My.Resources.return16
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmDeltaP
        '
        Me.AcceptButton = Me.btnCalc
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnOK
        Me.Controls.Add(Me.grpFooting)
        Me.Controls.Add(Me.grpWall)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCalc)
        Me.Controls.Add(Me.c1chartDP)
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDeltaP"
        Me.grpFooting.ResumeLayout(False)
        Me.grpFooting.PerformLayout()
        CType(Me.c1chartDP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpWall.ResumeLayout(False)
        Me.grpWall.PerformLayout()
        CType(Me.imgWall, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpFooting As System.Windows.Forms.GroupBox
    Friend WithEvents lblL As System.Windows.Forms.Label
    Friend WithEvents lblB As System.Windows.Forms.Label
    Friend WithEvents txtL As System.Windows.Forms.TextBox
    Friend WithEvents txtB As System.Windows.Forms.TextBox
    Friend WithEvents cmbMethods As System.Windows.Forms.ComboBox
    Friend WithEvents lblMethods As System.Windows.Forms.Label
    Friend WithEvents lblQ As System.Windows.Forms.Label
    Friend WithEvents txtQ As System.Windows.Forms.TextBox
    Friend WithEvents c1chartDP As C1.Win.C1Chart.C1Chart
    Friend WithEvents lblWallQ As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtWallQ As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtX As System.Windows.Forms.TextBox
    Friend WithEvents txtWallH As System.Windows.Forms.TextBox
    Friend WithEvents lblWallB As System.Windows.Forms.Label
    Friend WithEvents txtWallB As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtFi As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtGamma As System.Windows.Forms.TextBox
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents optWallSpread As System.Windows.Forms.RadioButton
    Friend WithEvents optWallLinear As System.Windows.Forms.RadioButton
    Friend WithEvents grpWall As System.Windows.Forms.GroupBox
    Friend WithEvents imgWall As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
