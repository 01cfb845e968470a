<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAllowable
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblDf As System.Windows.Forms.Label
    Friend WithEvents txtDf As System.Windows.Forms.TextBox
    Friend WithEvents uDf As System.Windows.Forms.Label
    Friend WithEvents lblGWL As System.Windows.Forms.Label
    Friend WithEvents txtGWL As System.Windows.Forms.TextBox
    Friend WithEvents uGWL As System.Windows.Forms.Label
    Friend WithEvents lblSF As System.Windows.Forms.Label
    Friend WithEvents txtSF As System.Windows.Forms.TextBox
    Friend WithEvents uSF As System.Windows.Forms.Label
    Friend WithEvents lblAllowS As System.Windows.Forms.Label
    Friend WithEvents txtAllowS As System.Windows.Forms.TextBox
    Friend WithEvents uAllowS As System.Windows.Forms.Label
    Friend WithEvents lblV As System.Windows.Forms.Label
    Friend WithEvents txtV As System.Windows.Forms.TextBox
    Friend WithEvents uV As System.Windows.Forms.Label
    Friend WithEvents lblMB As System.Windows.Forms.Label
    Friend WithEvents txtMB As System.Windows.Forms.TextBox
    Friend WithEvents uMB As System.Windows.Forms.Label
    Friend WithEvents lblML As System.Windows.Forms.Label
    Friend WithEvents txtML As System.Windows.Forms.TextBox
    Friend WithEvents uML As System.Windows.Forms.Label
    Friend WithEvents lblHB As System.Windows.Forms.Label
    Friend WithEvents txtHB As System.Windows.Forms.TextBox
    Friend WithEvents uHB As System.Windows.Forms.Label
    Friend WithEvents lblEta As System.Windows.Forms.Label
    Friend WithEvents txtEta As System.Windows.Forms.TextBox
    Friend WithEvents uEta As System.Windows.Forms.Label
    Friend WithEvents lblBeta As System.Windows.Forms.Label
    Friend WithEvents txtBeta As System.Windows.Forms.TextBox
    Friend WithEvents uBeta As System.Windows.Forms.Label
    Friend WithEvents lblErEs As System.Windows.Forms.Label
    Friend WithEvents txtErEs As System.Windows.Forms.TextBox
    Friend WithEvents uErEs As System.Windows.Forms.Label
    Friend WithEvents lblRig As System.Windows.Forms.Label
    Friend WithEvents txtRig As System.Windows.Forms.TextBox
    Friend WithEvents uRig As System.Windows.Forms.Label
    Friend WithEvents lblGammaA As System.Windows.Forms.Label
    Friend WithEvents txtGammaA As System.Windows.Forms.TextBox
    Friend WithEvents uGammaA As System.Windows.Forms.Label
    Friend WithEvents lblABcons As System.Windows.Forms.Label
    Friend WithEvents txtABcons As System.Windows.Forms.TextBox
    Friend WithEvents uABcons As System.Windows.Forms.Label
    Friend WithEvents chkCircle As System.Windows.Forms.CheckBox
    Friend WithEvents grpFooting As System.Windows.Forms.GroupBox
    Friend WithEvents lblSoil As System.Windows.Forms.Label
    Friend WithEvents dgSoil As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents dgResults As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents chAllowable As C1.Win.C1Chart.C1Chart

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblDf = New System.Windows.Forms.Label()
        Me.txtDf = New System.Windows.Forms.TextBox()
        Me.uDf = New System.Windows.Forms.Label()
        Me.lblGWL = New System.Windows.Forms.Label()
        Me.txtGWL = New System.Windows.Forms.TextBox()
        Me.uGWL = New System.Windows.Forms.Label()
        Me.lblSF = New System.Windows.Forms.Label()
        Me.txtSF = New System.Windows.Forms.TextBox()
        Me.uSF = New System.Windows.Forms.Label()
        Me.lblAllowS = New System.Windows.Forms.Label()
        Me.txtAllowS = New System.Windows.Forms.TextBox()
        Me.uAllowS = New System.Windows.Forms.Label()
        Me.lblV = New System.Windows.Forms.Label()
        Me.txtV = New System.Windows.Forms.TextBox()
        Me.uV = New System.Windows.Forms.Label()
        Me.lblMB = New System.Windows.Forms.Label()
        Me.txtMB = New System.Windows.Forms.TextBox()
        Me.uMB = New System.Windows.Forms.Label()
        Me.lblML = New System.Windows.Forms.Label()
        Me.txtML = New System.Windows.Forms.TextBox()
        Me.uML = New System.Windows.Forms.Label()
        Me.lblHB = New System.Windows.Forms.Label()
        Me.txtHB = New System.Windows.Forms.TextBox()
        Me.uHB = New System.Windows.Forms.Label()
        Me.lblEta = New System.Windows.Forms.Label()
        Me.txtEta = New System.Windows.Forms.TextBox()
        Me.uEta = New System.Windows.Forms.Label()
        Me.lblBeta = New System.Windows.Forms.Label()
        Me.txtBeta = New System.Windows.Forms.TextBox()
        Me.uBeta = New System.Windows.Forms.Label()
        Me.lblErEs = New System.Windows.Forms.Label()
        Me.txtErEs = New System.Windows.Forms.TextBox()
        Me.uErEs = New System.Windows.Forms.Label()
        Me.lblRig = New System.Windows.Forms.Label()
        Me.txtRig = New System.Windows.Forms.TextBox()
        Me.uRig = New System.Windows.Forms.Label()
        Me.lblGammaA = New System.Windows.Forms.Label()
        Me.txtGammaA = New System.Windows.Forms.TextBox()
        Me.uGammaA = New System.Windows.Forms.Label()
        Me.lblABcons = New System.Windows.Forms.Label()
        Me.txtABcons = New System.Windows.Forms.TextBox()
        Me.uABcons = New System.Windows.Forms.Label()
        Me.chkCircle = New System.Windows.Forms.CheckBox()
        Me.grpFooting = New System.Windows.Forms.GroupBox()
        Me.lblSoil = New System.Windows.Forms.Label()
        Me.dgSoil = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.dgResults = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.chAllowable = New C1.Win.C1Chart.C1Chart()
        CType(Me.dgSoil, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chAllowable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFooting.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpFooting
        '
        Me.lblDf.Location = New System.Drawing.Point(8, 25)
        Me.lblDf.Size = New System.Drawing.Size(210, 17)
        Me.lblDf.Name = "lblDf"
        Me.txtDf.Location = New System.Drawing.Point(220, 22)
        Me.txtDf.Size = New System.Drawing.Size(70, 20)
        Me.txtDf.Name = "txtDf"
        Me.txtDf.TabIndex = 0
        Me.uDf.Location = New System.Drawing.Point(294, 25)
        Me.uDf.Size = New System.Drawing.Size(56, 17)
        Me.uDf.Name = "uDf"
        Me.uDf.ForeColor = System.Drawing.Color.Gray
        Me.lblGWL.Location = New System.Drawing.Point(8, 51)
        Me.lblGWL.Size = New System.Drawing.Size(210, 17)
        Me.lblGWL.Name = "lblGWL"
        Me.txtGWL.Location = New System.Drawing.Point(220, 48)
        Me.txtGWL.Size = New System.Drawing.Size(70, 20)
        Me.txtGWL.Name = "txtGWL"
        Me.txtGWL.TabIndex = 1
        Me.uGWL.Location = New System.Drawing.Point(294, 51)
        Me.uGWL.Size = New System.Drawing.Size(56, 17)
        Me.uGWL.Name = "uGWL"
        Me.uGWL.ForeColor = System.Drawing.Color.Gray
        Me.lblSF.Location = New System.Drawing.Point(8, 77)
        Me.lblSF.Size = New System.Drawing.Size(210, 17)
        Me.lblSF.Name = "lblSF"
        Me.txtSF.Location = New System.Drawing.Point(220, 74)
        Me.txtSF.Size = New System.Drawing.Size(70, 20)
        Me.txtSF.Name = "txtSF"
        Me.txtSF.TabIndex = 2
        Me.uSF.Location = New System.Drawing.Point(294, 77)
        Me.uSF.Size = New System.Drawing.Size(56, 17)
        Me.uSF.Name = "uSF"
        Me.uSF.ForeColor = System.Drawing.Color.Gray
        Me.lblAllowS.Location = New System.Drawing.Point(8, 103)
        Me.lblAllowS.Size = New System.Drawing.Size(210, 17)
        Me.lblAllowS.Name = "lblAllowS"
        Me.txtAllowS.Location = New System.Drawing.Point(220, 100)
        Me.txtAllowS.Size = New System.Drawing.Size(70, 20)
        Me.txtAllowS.Name = "txtAllowS"
        Me.txtAllowS.TabIndex = 3
        Me.uAllowS.Location = New System.Drawing.Point(294, 103)
        Me.uAllowS.Size = New System.Drawing.Size(56, 17)
        Me.uAllowS.Name = "uAllowS"
        Me.uAllowS.ForeColor = System.Drawing.Color.Gray
        Me.lblV.Location = New System.Drawing.Point(8, 129)
        Me.lblV.Size = New System.Drawing.Size(210, 17)
        Me.lblV.Name = "lblV"
        Me.txtV.Location = New System.Drawing.Point(220, 126)
        Me.txtV.Size = New System.Drawing.Size(70, 20)
        Me.txtV.Name = "txtV"
        Me.txtV.TabIndex = 4
        Me.uV.Location = New System.Drawing.Point(294, 129)
        Me.uV.Size = New System.Drawing.Size(56, 17)
        Me.uV.Name = "uV"
        Me.uV.ForeColor = System.Drawing.Color.Gray
        Me.lblMB.Location = New System.Drawing.Point(8, 155)
        Me.lblMB.Size = New System.Drawing.Size(210, 17)
        Me.lblMB.Name = "lblMB"
        Me.txtMB.Location = New System.Drawing.Point(220, 152)
        Me.txtMB.Size = New System.Drawing.Size(70, 20)
        Me.txtMB.Name = "txtMB"
        Me.txtMB.TabIndex = 5
        Me.uMB.Location = New System.Drawing.Point(294, 155)
        Me.uMB.Size = New System.Drawing.Size(56, 17)
        Me.uMB.Name = "uMB"
        Me.uMB.ForeColor = System.Drawing.Color.Gray
        Me.lblML.Location = New System.Drawing.Point(8, 181)
        Me.lblML.Size = New System.Drawing.Size(210, 17)
        Me.lblML.Name = "lblML"
        Me.txtML.Location = New System.Drawing.Point(220, 178)
        Me.txtML.Size = New System.Drawing.Size(70, 20)
        Me.txtML.Name = "txtML"
        Me.txtML.TabIndex = 6
        Me.uML.Location = New System.Drawing.Point(294, 181)
        Me.uML.Size = New System.Drawing.Size(56, 17)
        Me.uML.Name = "uML"
        Me.uML.ForeColor = System.Drawing.Color.Gray
        Me.lblHB.Location = New System.Drawing.Point(8, 207)
        Me.lblHB.Size = New System.Drawing.Size(210, 17)
        Me.lblHB.Name = "lblHB"
        Me.txtHB.Location = New System.Drawing.Point(220, 204)
        Me.txtHB.Size = New System.Drawing.Size(70, 20)
        Me.txtHB.Name = "txtHB"
        Me.txtHB.TabIndex = 7
        Me.uHB.Location = New System.Drawing.Point(294, 207)
        Me.uHB.Size = New System.Drawing.Size(56, 17)
        Me.uHB.Name = "uHB"
        Me.uHB.ForeColor = System.Drawing.Color.Gray
        Me.lblEta.Location = New System.Drawing.Point(8, 233)
        Me.lblEta.Size = New System.Drawing.Size(210, 17)
        Me.lblEta.Name = "lblEta"
        Me.txtEta.Location = New System.Drawing.Point(220, 230)
        Me.txtEta.Size = New System.Drawing.Size(70, 20)
        Me.txtEta.Name = "txtEta"
        Me.txtEta.TabIndex = 8
        Me.uEta.Location = New System.Drawing.Point(294, 233)
        Me.uEta.Size = New System.Drawing.Size(56, 17)
        Me.uEta.Name = "uEta"
        Me.uEta.ForeColor = System.Drawing.Color.Gray
        Me.lblBeta.Location = New System.Drawing.Point(8, 259)
        Me.lblBeta.Size = New System.Drawing.Size(210, 17)
        Me.lblBeta.Name = "lblBeta"
        Me.txtBeta.Location = New System.Drawing.Point(220, 256)
        Me.txtBeta.Size = New System.Drawing.Size(70, 20)
        Me.txtBeta.Name = "txtBeta"
        Me.txtBeta.TabIndex = 9
        Me.uBeta.Location = New System.Drawing.Point(294, 259)
        Me.uBeta.Size = New System.Drawing.Size(56, 17)
        Me.uBeta.Name = "uBeta"
        Me.uBeta.ForeColor = System.Drawing.Color.Gray
        Me.lblErEs.Location = New System.Drawing.Point(8, 285)
        Me.lblErEs.Size = New System.Drawing.Size(210, 17)
        Me.lblErEs.Name = "lblErEs"
        Me.txtErEs.Location = New System.Drawing.Point(220, 282)
        Me.txtErEs.Size = New System.Drawing.Size(70, 20)
        Me.txtErEs.Name = "txtErEs"
        Me.txtErEs.TabIndex = 10
        Me.uErEs.Location = New System.Drawing.Point(294, 285)
        Me.uErEs.Size = New System.Drawing.Size(56, 17)
        Me.uErEs.Name = "uErEs"
        Me.uErEs.ForeColor = System.Drawing.Color.Gray
        Me.lblRig.Location = New System.Drawing.Point(8, 311)
        Me.lblRig.Size = New System.Drawing.Size(210, 17)
        Me.lblRig.Name = "lblRig"
        Me.txtRig.Location = New System.Drawing.Point(220, 308)
        Me.txtRig.Size = New System.Drawing.Size(70, 20)
        Me.txtRig.Name = "txtRig"
        Me.txtRig.TabIndex = 11
        Me.uRig.Location = New System.Drawing.Point(294, 311)
        Me.uRig.Size = New System.Drawing.Size(56, 17)
        Me.uRig.Name = "uRig"
        Me.uRig.ForeColor = System.Drawing.Color.Gray
        Me.lblGammaA.Location = New System.Drawing.Point(8, 337)
        Me.lblGammaA.Size = New System.Drawing.Size(210, 17)
        Me.lblGammaA.Name = "lblGammaA"
        Me.txtGammaA.Location = New System.Drawing.Point(220, 334)
        Me.txtGammaA.Size = New System.Drawing.Size(70, 20)
        Me.txtGammaA.Name = "txtGammaA"
        Me.txtGammaA.TabIndex = 12
        Me.uGammaA.Location = New System.Drawing.Point(294, 337)
        Me.uGammaA.Size = New System.Drawing.Size(56, 17)
        Me.uGammaA.Name = "uGammaA"
        Me.uGammaA.ForeColor = System.Drawing.Color.Gray
        Me.lblABcons.Location = New System.Drawing.Point(8, 363)
        Me.lblABcons.Size = New System.Drawing.Size(210, 17)
        Me.lblABcons.Name = "lblABcons"
        Me.txtABcons.Location = New System.Drawing.Point(220, 360)
        Me.txtABcons.Size = New System.Drawing.Size(70, 20)
        Me.txtABcons.Name = "txtABcons"
        Me.txtABcons.TabIndex = 13
        Me.uABcons.Location = New System.Drawing.Point(294, 363)
        Me.uABcons.Size = New System.Drawing.Size(56, 17)
        Me.uABcons.Name = "uABcons"
        Me.uABcons.ForeColor = System.Drawing.Color.Gray
        Me.chkCircle.Location = New System.Drawing.Point(8, 386)
        Me.chkCircle.Size = New System.Drawing.Size(340, 22)
        Me.chkCircle.Name = "chkCircle"
        Me.chkCircle.TabIndex = 14
        Me.grpFooting.Controls.Add(Me.lblDf)
        Me.grpFooting.Controls.Add(Me.txtDf)
        Me.grpFooting.Controls.Add(Me.uDf)
        Me.grpFooting.Controls.Add(Me.lblGWL)
        Me.grpFooting.Controls.Add(Me.txtGWL)
        Me.grpFooting.Controls.Add(Me.uGWL)
        Me.grpFooting.Controls.Add(Me.lblSF)
        Me.grpFooting.Controls.Add(Me.txtSF)
        Me.grpFooting.Controls.Add(Me.uSF)
        Me.grpFooting.Controls.Add(Me.lblAllowS)
        Me.grpFooting.Controls.Add(Me.txtAllowS)
        Me.grpFooting.Controls.Add(Me.uAllowS)
        Me.grpFooting.Controls.Add(Me.lblV)
        Me.grpFooting.Controls.Add(Me.txtV)
        Me.grpFooting.Controls.Add(Me.uV)
        Me.grpFooting.Controls.Add(Me.lblMB)
        Me.grpFooting.Controls.Add(Me.txtMB)
        Me.grpFooting.Controls.Add(Me.uMB)
        Me.grpFooting.Controls.Add(Me.lblML)
        Me.grpFooting.Controls.Add(Me.txtML)
        Me.grpFooting.Controls.Add(Me.uML)
        Me.grpFooting.Controls.Add(Me.lblHB)
        Me.grpFooting.Controls.Add(Me.txtHB)
        Me.grpFooting.Controls.Add(Me.uHB)
        Me.grpFooting.Controls.Add(Me.lblEta)
        Me.grpFooting.Controls.Add(Me.txtEta)
        Me.grpFooting.Controls.Add(Me.uEta)
        Me.grpFooting.Controls.Add(Me.lblBeta)
        Me.grpFooting.Controls.Add(Me.txtBeta)
        Me.grpFooting.Controls.Add(Me.uBeta)
        Me.grpFooting.Controls.Add(Me.lblErEs)
        Me.grpFooting.Controls.Add(Me.txtErEs)
        Me.grpFooting.Controls.Add(Me.uErEs)
        Me.grpFooting.Controls.Add(Me.lblRig)
        Me.grpFooting.Controls.Add(Me.txtRig)
        Me.grpFooting.Controls.Add(Me.uRig)
        Me.grpFooting.Controls.Add(Me.lblGammaA)
        Me.grpFooting.Controls.Add(Me.txtGammaA)
        Me.grpFooting.Controls.Add(Me.uGammaA)
        Me.grpFooting.Controls.Add(Me.lblABcons)
        Me.grpFooting.Controls.Add(Me.txtABcons)
        Me.grpFooting.Controls.Add(Me.uABcons)
        Me.grpFooting.Controls.Add(Me.chkCircle)
        Me.grpFooting.Location = New System.Drawing.Point(8, 8)
        Me.grpFooting.Size = New System.Drawing.Size(356, 416)
        Me.grpFooting.Name = "grpFooting"
        Me.grpFooting.Text = "Footing"
        '
        'lblSoil
        '
        Me.lblSoil.Location = New System.Drawing.Point(372, 10)
        Me.lblSoil.Size = New System.Drawing.Size(600, 17)
        Me.lblSoil.Name = "lblSoil"
        Me.lblSoil.Text = "Soil layers (depths below the footing base)"
        '
        'dgSoil
        '
        Me.dgSoil.Location = New System.Drawing.Point(372, 30)
        Me.dgSoil.Size = New System.Drawing.Size(816, 190)
        Me.dgSoil.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.dgSoil.Name = "dgSoil"
        Me.dgSoil.ColumnInfo = "desc||80;z1||50;z2||85;density||75;c||55;fi||50;su||55;es||60;mu||40;cc||40;cs||40;pc||55;e||40;pre||"
        Me.dgSoil.Cols.Fixed = 0
        Me.dgSoil.Rows.Count = 1
        Me.dgSoil.AllowAddNew = True
        Me.dgSoil.ExtendLastCol = True
        Me.dgSoil.TabIndex = 20
        '
        'dgResults
        '
        Me.dgResults.Location = New System.Drawing.Point(372, 228)
        Me.dgResults.Size = New System.Drawing.Size(816, 196)
        Me.dgResults.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.dgResults.Name = "dgResults"
        Me.dgResults.ColumnInfo = "b||70;lb||50;qult||80;qs||100;qd||100;se||90;sc||100;qa||110;gov||"
        Me.dgResults.Cols.Fixed = 0
        Me.dgResults.Rows.Count = 1
        Me.dgResults.AllowEditing = False
        Me.dgResults.ExtendLastCol = True
        Me.dgResults.TabIndex = 21
        '
        'chAllowable
        '
        Me.chAllowable.Location = New System.Drawing.Point(8, 432)
        Me.chAllowable.Size = New System.Drawing.Size(1180, 320)
        Me.chAllowable.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.chAllowable.Name = "chAllowable"
        Me.chAllowable.PropBag = ";"
        Me.chAllowable.Legend.Visible = True
        '
        'frmAllowable
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1196, 760)
        Me.Controls.Add(Me.chAllowable)
        Me.Controls.Add(Me.dgResults)
        Me.Controls.Add(Me.dgSoil)
        Me.Controls.Add(Me.lblSoil)
        Me.Controls.Add(Me.grpFooting)
        Me.Name = "frmAllowable"
        Me.Text = "Bearing Capacity and Settlement"
        CType(Me.dgSoil, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chAllowable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFooting.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

End Class
