<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.uS1 = New System.Windows.Forms.Label()
        Me.uL3 = New System.Windows.Forms.Label()
        Me.uL2 = New System.Windows.Forms.Label()
        Me.uL1 = New System.Windows.Forms.Label()
        Me.txtXLS = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtQstep1 = New System.Windows.Forms.TextBox()
        Me.txtWstep = New System.Windows.Forms.TextBox()
        Me.txtWmax = New System.Windows.Forms.TextBox()
        Me.txtWmin = New System.Windows.Forms.TextBox()
        Me.lblF1 = New System.Windows.Forms.Label()
        Me.lblF2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblF3 = New System.Windows.Forms.Label()
        Me.chkRb = New System.Windows.Forms.CheckBox()
        Me.cmbCalc_QuSingle = New System.Windows.Forms.ComboBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.uS4 = New System.Windows.Forms.Label()
        Me.uS3 = New System.Windows.Forms.Label()
        Me.uS2 = New System.Windows.Forms.Label()
        Me.txtQstep2 = New System.Windows.Forms.TextBox()
        Me.txtQmin = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtQmax = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmbcalcSc_deltap = New System.Windows.Forms.ComboBox()
        Me.cmbcalcSe_deltap = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.cmbH = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbTarget = New System.Windows.Forms.ComboBox()
        Me.cmbcalcHdeltap = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cmbcalcSc = New System.Windows.Forms.ComboBox()
        Me.cmbcalcSe = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.chkIgnoreSe = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.cmbSPT_SamplingCorr = New System.Windows.Forms.ComboBox()
        Me.dgProbes = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.chkSPTcorrection = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.txtCustom = New System.Windows.Forms.TextBox()
        Me.lnkCompany = New System.Windows.Forms.LinkLabel()
        Me.cmbUnits = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cmbLang = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.btnBackup = New System.Windows.Forms.Button()
        Me.btnOpenDB = New System.Windows.Forms.Button()
        Me.lnkDBhelp = New System.Windows.Forms.LinkLabel()
        Me.optDBMySQL = New System.Windows.Forms.RadioButton()
        Me.btnBrowseDB = New System.Windows.Forms.Button()
        Me.txtServer = New System.Windows.Forms.TextBox()
        Me.btnTestCnn = New System.Windows.Forms.Button()
        Me.lblpath = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.optDBSQL2000 = New System.Windows.Forms.RadioButton()
        Me.optDB_Access = New System.Windows.Forms.RadioButton()
        Me.lnkLog = New System.Windows.Forms.LinkLabel()
        Me.cmbSPT_BoreholeCorr = New System.Windows.Forms.ComboBox()
        Me.cmbSPT_RodCorr = New System.Windows.Forms.ComboBox()
        Me.cmbSPT_DepthCorr = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgProbes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Tag = "XC"
        '
        'TabPage1
        '
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.chkRb)
        Me.TabPage1.Controls.Add(Me.cmbCalc_QuSingle)
        Me.TabPage1.Controls.Add(Me.GroupBox9)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.uS1)
        Me.GroupBox1.Controls.Add(Me.uL3)
        Me.GroupBox1.Controls.Add(Me.uL2)
        Me.GroupBox1.Controls.Add(Me.uL1)
        Me.GroupBox1.Controls.Add(Me.txtXLS)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtQstep1)
        Me.GroupBox1.Controls.Add(Me.txtWstep)
        Me.GroupBox1.Controls.Add(Me.txtWmax)
        Me.GroupBox1.Controls.Add(Me.txtWmin)
        Me.GroupBox1.Controls.Add(Me.lblF1)
        Me.GroupBox1.Controls.Add(Me.lblF2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.lblF3)
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(128, 64, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'uS1
        '
        resources.ApplyResources(Me.uS1, "uS1")
        Me.uS1.ForeColor = System.Drawing.Color.Gray
        Me.uS1.Name = "uS1"
        Me.uS1.Tag = "XC"
        '
        'uL3
        '
        resources.ApplyResources(Me.uL3, "uL3")
        Me.uL3.ForeColor = System.Drawing.Color.Gray
        Me.uL3.Name = "uL3"
        Me.uL3.Tag = "XC"
        '
        'uL2
        '
        resources.ApplyResources(Me.uL2, "uL2")
        Me.uL2.ForeColor = System.Drawing.Color.Gray
        Me.uL2.Name = "uL2"
        Me.uL2.Tag = "XC"
        '
        'uL1
        '
        resources.ApplyResources(Me.uL1, "uL1")
        Me.uL1.ForeColor = System.Drawing.Color.Gray
        Me.uL1.Name = "uL1"
        Me.uL1.Tag = "XC"
        '
        'txtXLS
        '
        resources.ApplyResources(Me.txtXLS, "txtXLS")
        Me.txtXLS.BackColor = System.Drawing.Color.White
        Me.txtXLS.Name = "txtXLS"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Name = "Label15"
        Me.Label15.Tag = "XC"
        '
        'txtQstep1
        '
        resources.ApplyResources(Me.txtQstep1, "txtQstep1")
        Me.txtQstep1.BackColor = System.Drawing.Color.White
        Me.txtQstep1.Name = "txtQstep1"
        '
        'txtWstep
        '
        resources.ApplyResources(Me.txtWstep, "txtWstep")
        Me.txtWstep.BackColor = System.Drawing.Color.White
        Me.txtWstep.Name = "txtWstep"
        '
        'txtWmax
        '
        resources.ApplyResources(Me.txtWmax, "txtWmax")
        Me.txtWmax.BackColor = System.Drawing.Color.White
        Me.txtWmax.Name = "txtWmax"
        '
        'txtWmin
        '
        resources.ApplyResources(Me.txtWmin, "txtWmin")
        Me.txtWmin.BackColor = System.Drawing.Color.White
        Me.txtWmin.Name = "txtWmin"
        '
        'lblF1
        '
        resources.ApplyResources(Me.lblF1, "lblF1")
        Me.lblF1.ForeColor = System.Drawing.Color.Black
        Me.lblF1.Name = "lblF1"
        Me.lblF1.Tag = "XC"
        '
        'lblF2
        '
        resources.ApplyResources(Me.lblF2, "lblF2")
        Me.lblF2.ForeColor = System.Drawing.Color.Black
        Me.lblF2.Name = "lblF2"
        Me.lblF2.Tag = "XC"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Name = "Label4"
        Me.Label4.Tag = "XC"
        '
        'lblF3
        '
        resources.ApplyResources(Me.lblF3, "lblF3")
        Me.lblF3.ForeColor = System.Drawing.Color.Black
        Me.lblF3.Name = "lblF3"
        Me.lblF3.Tag = "XC"
        '
        'chkRb
        '
        resources.ApplyResources(Me.chkRb, "chkRb")
        Me.chkRb.Checked = True
        Me.chkRb.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRb.ForeColor = System.Drawing.Color.Black
        Me.chkRb.Name = "chkRb"
        Me.chkRb.Tag = "xc"
        Me.chkRb.UseVisualStyleBackColor = True
        '
        'cmbCalc_QuSingle
        '
        resources.ApplyResources(Me.cmbCalc_QuSingle, "cmbCalc_QuSingle")
        Me.cmbCalc_QuSingle.BackColor = System.Drawing.Color.White
        Me.cmbCalc_QuSingle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCalc_QuSingle.DropDownWidth = 150
        Me.cmbCalc_QuSingle.Items.AddRange(New Object() {resources.GetString("cmbCalc_QuSingle.Items"), resources.GetString("cmbCalc_QuSingle.Items1")})
        Me.cmbCalc_QuSingle.Name = "cmbCalc_QuSingle"
        '
        'GroupBox9
        '
        resources.ApplyResources(Me.GroupBox9, "GroupBox9")
        Me.GroupBox9.Controls.Add(Me.uS4)
        Me.GroupBox9.Controls.Add(Me.uS3)
        Me.GroupBox9.Controls.Add(Me.uS2)
        Me.GroupBox9.Controls.Add(Me.txtQstep2)
        Me.GroupBox9.Controls.Add(Me.txtQmin)
        Me.GroupBox9.Controls.Add(Me.Label1)
        Me.GroupBox9.Controls.Add(Me.Label6)
        Me.GroupBox9.Controls.Add(Me.txtQmax)
        Me.GroupBox9.Controls.Add(Me.Label2)
        Me.GroupBox9.ForeColor = System.Drawing.Color.FromArgb(128, 64, 0)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.TabStop = False
        '
        'uS4
        '
        resources.ApplyResources(Me.uS4, "uS4")
        Me.uS4.ForeColor = System.Drawing.Color.Gray
        Me.uS4.Name = "uS4"
        Me.uS4.Tag = "XC"
        '
        'uS3
        '
        resources.ApplyResources(Me.uS3, "uS3")
        Me.uS3.ForeColor = System.Drawing.Color.Gray
        Me.uS3.Name = "uS3"
        Me.uS3.Tag = "XC"
        '
        'uS2
        '
        resources.ApplyResources(Me.uS2, "uS2")
        Me.uS2.ForeColor = System.Drawing.Color.Gray
        Me.uS2.Name = "uS2"
        Me.uS2.Tag = "XC"
        '
        'txtQstep2
        '
        resources.ApplyResources(Me.txtQstep2, "txtQstep2")
        Me.txtQstep2.BackColor = System.Drawing.Color.White
        Me.txtQstep2.Name = "txtQstep2"
        '
        'txtQmin
        '
        resources.ApplyResources(Me.txtQmin, "txtQmin")
        Me.txtQmin.BackColor = System.Drawing.Color.White
        Me.txtQmin.Name = "txtQmin"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Name = "Label1"
        Me.Label1.Tag = "XC"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Name = "Label6"
        Me.Label6.Tag = "XC"
        '
        'txtQmax
        '
        resources.ApplyResources(Me.txtQmax, "txtQmax")
        Me.txtQmax.BackColor = System.Drawing.Color.White
        Me.txtQmax.Name = "txtQmax"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Name = "Label2"
        Me.Label2.Tag = "XC"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Name = "Label13"
        Me.Label13.Tag = "XC"
        '
        'TabPage3
        '
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.TabPage3.Controls.Add(Me.GroupBox6)
        Me.TabPage3.Controls.Add(Me.GroupBox5)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.cmbcalcSc_deltap)
        Me.GroupBox3.Controls.Add(Me.cmbcalcSe_deltap)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(128, 64, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'cmbcalcSc_deltap
        '
        resources.ApplyResources(Me.cmbcalcSc_deltap, "cmbcalcSc_deltap")
        Me.cmbcalcSc_deltap.BackColor = System.Drawing.Color.White
        Me.cmbcalcSc_deltap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcalcSc_deltap.DropDownWidth = 200
        Me.cmbcalcSc_deltap.Items.AddRange(New Object() {resources.GetString("cmbcalcSc_deltap.Items"), resources.GetString("cmbcalcSc_deltap.Items1")})
        Me.cmbcalcSc_deltap.Name = "cmbcalcSc_deltap"
        '
        'cmbcalcSe_deltap
        '
        resources.ApplyResources(Me.cmbcalcSe_deltap, "cmbcalcSe_deltap")
        Me.cmbcalcSe_deltap.BackColor = System.Drawing.Color.White
        Me.cmbcalcSe_deltap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcalcSe_deltap.DropDownWidth = 200
        Me.cmbcalcSe_deltap.Items.AddRange(New Object() {resources.GetString("cmbcalcSe_deltap.Items"), resources.GetString("cmbcalcSe_deltap.Items1")})
        Me.cmbcalcSe_deltap.Name = "cmbcalcSe_deltap"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Name = "Label9"
        Me.Label9.Tag = "XC"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Name = "Label10"
        Me.Label10.Tag = "XC"
        '
        'GroupBox6
        '
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Controls.Add(Me.cmbH)
        Me.GroupBox6.Controls.Add(Me.Label8)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Controls.Add(Me.cmbTarget)
        Me.GroupBox6.Controls.Add(Me.cmbcalcHdeltap)
        Me.GroupBox6.Controls.Add(Me.Label5)
        Me.GroupBox6.ForeColor = System.Drawing.Color.FromArgb(128, 64, 0)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'cmbH
        '
        resources.ApplyResources(Me.cmbH, "cmbH")
        Me.cmbH.BackColor = System.Drawing.Color.White
        Me.cmbH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbH.Items.AddRange(New Object() {resources.GetString("cmbH.Items"), resources.GetString("cmbH.Items1"), resources.GetString("cmbH.Items2"), resources.GetString("cmbH.Items3"), resources.GetString("cmbH.Items4"), resources.GetString("cmbH.Items5"), resources.GetString("cmbH.Items6"), resources.GetString("cmbH.Items7"), resources.GetString("cmbH.Items8"), resources.GetString("cmbH.Items9")})
        Me.cmbH.Name = "cmbH"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.Label8.Name = "Label8"
        Me.Label8.Tag = "XC"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Name = "Label3"
        Me.Label3.Tag = "XC"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Name = "Label7"
        Me.Label7.Tag = "XC"
        '
        'cmbTarget
        '
        resources.ApplyResources(Me.cmbTarget, "cmbTarget")
        Me.cmbTarget.BackColor = System.Drawing.Color.White
        Me.cmbTarget.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTarget.Items.AddRange(New Object() {resources.GetString("cmbTarget.Items"), resources.GetString("cmbTarget.Items1")})
        Me.cmbTarget.Name = "cmbTarget"
        '
        'cmbcalcHdeltap
        '
        resources.ApplyResources(Me.cmbcalcHdeltap, "cmbcalcHdeltap")
        Me.cmbcalcHdeltap.BackColor = System.Drawing.Color.White
        Me.cmbcalcHdeltap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcalcHdeltap.Items.AddRange(New Object() {resources.GetString("cmbcalcHdeltap.Items"), resources.GetString("cmbcalcHdeltap.Items1")})
        Me.cmbcalcHdeltap.Name = "cmbcalcHdeltap"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Tag = "XC"
        '
        'GroupBox5
        '
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Controls.Add(Me.cmbcalcSc)
        Me.GroupBox5.Controls.Add(Me.cmbcalcSe)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.chkIgnoreSe)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.ForeColor = System.Drawing.Color.FromArgb(128, 64, 0)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'cmbcalcSc
        '
        resources.ApplyResources(Me.cmbcalcSc, "cmbcalcSc")
        Me.cmbcalcSc.BackColor = System.Drawing.Color.White
        Me.cmbcalcSc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcalcSc.DropDownWidth = 200
        Me.cmbcalcSc.Items.AddRange(New Object() {resources.GetString("cmbcalcSc.Items")})
        Me.cmbcalcSc.Name = "cmbcalcSc"
        '
        'cmbcalcSe
        '
        resources.ApplyResources(Me.cmbcalcSe, "cmbcalcSe")
        Me.cmbcalcSe.BackColor = System.Drawing.Color.White
        Me.cmbcalcSe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcalcSe.DropDownWidth = 200
        Me.cmbcalcSe.Items.AddRange(New Object() {resources.GetString("cmbcalcSe.Items"), resources.GetString("cmbcalcSe.Items1"), resources.GetString("cmbcalcSe.Items2")})
        Me.cmbcalcSe.Name = "cmbcalcSe"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Name = "Label11"
        Me.Label11.Tag = "XC"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Name = "Label12"
        Me.Label12.Tag = "XC"
        '
        'chkIgnoreSe
        '
        resources.ApplyResources(Me.chkIgnoreSe, "chkIgnoreSe")
        Me.chkIgnoreSe.ForeColor = System.Drawing.Color.Black
        Me.chkIgnoreSe.Name = "chkIgnoreSe"
        Me.chkIgnoreSe.Tag = "xc"
        Me.chkIgnoreSe.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Controls.Add(Me.cmbSPT_SamplingCorr)
        Me.TabPage2.Controls.Add(Me.dgProbes)
        Me.TabPage2.Controls.Add(Me.chkSPTcorrection)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'cmbSPT_SamplingCorr
        '
        resources.ApplyResources(Me.cmbSPT_SamplingCorr, "cmbSPT_SamplingCorr")
        Me.cmbSPT_SamplingCorr.BackColor = System.Drawing.Color.White
        Me.cmbSPT_SamplingCorr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSPT_SamplingCorr.DropDownWidth = 120
        Me.cmbSPT_SamplingCorr.Items.AddRange(New Object() {resources.GetString("cmbSPT_SamplingCorr.Items"), resources.GetString("cmbSPT_SamplingCorr.Items1")})
        Me.cmbSPT_SamplingCorr.Name = "cmbSPT_SamplingCorr"
        '
        'dgProbes
        '
        resources.ApplyResources(Me.dgProbes, "dgProbes")
        Me.dgProbes.AllowAddNew = True
        Me.dgProbes.AllowDelete = True
        Me.dgProbes.BackColor = System.Drawing.Color.FromArgb(246, 246, 246)
        Me.dgProbes.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
        Me.dgProbes.ExtendLastCol = True
        Me.dgProbes.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.dgProbes.Name = "dgProbes"
        Me.dgProbes.Rows.Count = 3
        Me.dgProbes.Rows.DefaultSize = 20
        Me.dgProbes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgProbes.ScrollOptions = C1.Win.C1FlexGrid.ScrollFlags.DelayedScroll
        Me.dgProbes.StyleInfo = resources.GetString("dgProbes.StyleInfo")
        Me.dgProbes.Tag = "xc"
        '
        'chkSPTcorrection
        '
        resources.ApplyResources(Me.chkSPTcorrection, "chkSPTcorrection")
        Me.chkSPTcorrection.Checked = True
        Me.chkSPTcorrection.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSPTcorrection.ForeColor = System.Drawing.Color.Black
        Me.chkSPTcorrection.Name = "chkSPTcorrection"
        Me.chkSPTcorrection.UseVisualStyleBackColor = True
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Name = "Label16"
        Me.Label16.Tag = "XC"
        '
        'TabPage5
        '
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Controls.Add(Me.txtCustom)
        Me.TabPage5.Controls.Add(Me.lnkCompany)
        Me.TabPage5.Controls.Add(Me.cmbUnits)
        Me.TabPage5.Controls.Add(Me.Label18)
        Me.TabPage5.Controls.Add(Me.Label26)
        Me.TabPage5.Controls.Add(Me.cmbLang)
        Me.TabPage5.Controls.Add(Me.Label19)
        Me.TabPage5.Controls.Add(Me.GroupBox10)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'txtCustom
        '
        resources.ApplyResources(Me.txtCustom, "txtCustom")
        Me.txtCustom.BackColor = System.Drawing.Color.White
        Me.txtCustom.ForeColor = System.Drawing.Color.Black
        Me.txtCustom.Name = "txtCustom"
        Me.txtCustom.ReadOnly = True
        '
        'lnkCompany
        '
        resources.ApplyResources(Me.lnkCompany, "lnkCompany")
        Me.lnkCompany.Image = My.Resources.Info
        Me.lnkCompany.Name = "lnkCompany"
        Me.lnkCompany.TabStop = True
        Me.lnkCompany.UseCompatibleTextRendering = True
        '
        'cmbUnits
        '
        resources.ApplyResources(Me.cmbUnits, "cmbUnits")
        Me.cmbUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnits.DropDownWidth = 150
        Me.cmbUnits.FormattingEnabled = True
        Me.cmbUnits.Items.AddRange(New Object() {resources.GetString("cmbUnits.Items"), resources.GetString("cmbUnits.Items1"), resources.GetString("cmbUnits.Items2")})
        Me.cmbUnits.Name = "cmbUnits"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Name = "Label18"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        Me.Label26.Tag = "XC"
        '
        'cmbLang
        '
        resources.ApplyResources(Me.cmbLang, "cmbLang")
        Me.cmbLang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLang.FormattingEnabled = True
        Me.cmbLang.Items.AddRange(New Object() {resources.GetString("cmbLang.Items"), resources.GetString("cmbLang.Items1")})
        Me.cmbLang.Name = "cmbLang"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        Me.Label19.Tag = "XC"
        '
        'GroupBox10
        '
        resources.ApplyResources(Me.GroupBox10, "GroupBox10")
        Me.GroupBox10.Controls.Add(Me.btnBackup)
        Me.GroupBox10.Controls.Add(Me.btnOpenDB)
        Me.GroupBox10.Controls.Add(Me.lnkDBhelp)
        Me.GroupBox10.Controls.Add(Me.optDBMySQL)
        Me.GroupBox10.Controls.Add(Me.btnBrowseDB)
        Me.GroupBox10.Controls.Add(Me.txtServer)
        Me.GroupBox10.Controls.Add(Me.btnTestCnn)
        Me.GroupBox10.Controls.Add(Me.lblpath)
        Me.GroupBox10.Controls.Add(Me.Label17)
        Me.GroupBox10.Controls.Add(Me.optDBSQL2000)
        Me.GroupBox10.Controls.Add(Me.optDB_Access)
        Me.GroupBox10.ForeColor = System.Drawing.Color.FromArgb(128, 64, 0)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.TabStop = False
        '
        'btnBackup
        '
        resources.ApplyResources(Me.btnBackup, "btnBackup")
        Me.btnBackup.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnBackup.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnBackup.ForeColor = System.Drawing.Color.Blue
        Me.btnBackup.Name = "btnBackup"
        Me.btnBackup.UseVisualStyleBackColor = False
        '
        'btnOpenDB
        '
        resources.ApplyResources(Me.btnOpenDB, "btnOpenDB")
        Me.btnOpenDB.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnOpenDB.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnOpenDB.ForeColor = System.Drawing.Color.Black
        Me.btnOpenDB.Image = My.Resources.fl_25
        Me.btnOpenDB.Name = "btnOpenDB"
        Me.btnOpenDB.UseVisualStyleBackColor = False
        '
        'lnkDBhelp
        '
        resources.ApplyResources(Me.lnkDBhelp, "lnkDBhelp")
        Me.lnkDBhelp.Image = My.Resources.help16
        Me.lnkDBhelp.Name = "lnkDBhelp"
        Me.lnkDBhelp.TabStop = True
        Me.lnkDBhelp.UseCompatibleTextRendering = True
        '
        'optDBMySQL
        '
        resources.ApplyResources(Me.optDBMySQL, "optDBMySQL")
        Me.optDBMySQL.ForeColor = System.Drawing.Color.FromArgb(0, 64, 64)
        Me.optDBMySQL.Name = "optDBMySQL"
        Me.optDBMySQL.UseVisualStyleBackColor = True
        '
        'btnBrowseDB
        '
        resources.ApplyResources(Me.btnBrowseDB, "btnBrowseDB")
        Me.btnBrowseDB.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnBrowseDB.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnBrowseDB.ForeColor = System.Drawing.Color.FromArgb(192, 64, 0)
        Me.btnBrowseDB.Name = "btnBrowseDB"
        Me.btnBrowseDB.UseVisualStyleBackColor = False
        '
        'txtServer
        '
        resources.ApplyResources(Me.txtServer, "txtServer")
        Me.txtServer.BackColor = System.Drawing.Color.White
        Me.txtServer.Name = "txtServer"
        '
        'btnTestCnn
        '
        resources.ApplyResources(Me.btnTestCnn, "btnTestCnn")
        Me.btnTestCnn.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnTestCnn.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnTestCnn.ForeColor = System.Drawing.Color.Black
        Me.btnTestCnn.Image = My.Resources.Info
        Me.btnTestCnn.Name = "btnTestCnn"
        Me.btnTestCnn.UseVisualStyleBackColor = True
        '
        'lblpath
        '
        resources.ApplyResources(Me.lblpath, "lblpath")
        Me.lblpath.ForeColor = System.Drawing.Color.Black
        Me.lblpath.Name = "lblpath"
        Me.lblpath.Tag = "XC"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.Label17.Name = "Label17"
        Me.Label17.Tag = "XC"
        '
        'optDBSQL2000
        '
        resources.ApplyResources(Me.optDBSQL2000, "optDBSQL2000")
        Me.optDBSQL2000.ForeColor = System.Drawing.Color.FromArgb(0, 64, 64)
        Me.optDBSQL2000.Name = "optDBSQL2000"
        Me.optDBSQL2000.UseVisualStyleBackColor = True
        '
        'optDB_Access
        '
        resources.ApplyResources(Me.optDB_Access, "optDB_Access")
        Me.optDB_Access.Checked = True
        Me.optDB_Access.ForeColor = System.Drawing.Color.FromArgb(0, 64, 64)
        Me.optDB_Access.Name = "optDB_Access"
        Me.optDB_Access.TabStop = True
        Me.optDB_Access.UseVisualStyleBackColor = True
        '
        'lnkLog
        '
        resources.ApplyResources(Me.lnkLog, "lnkLog")
        Me.lnkLog.Image = My.Resources.Info
        Me.lnkLog.Name = "lnkLog"
        Me.lnkLog.TabStop = True
        Me.lnkLog.UseCompatibleTextRendering = True
        '
        'cmbSPT_BoreholeCorr
        '
        resources.ApplyResources(Me.cmbSPT_BoreholeCorr, "cmbSPT_BoreholeCorr")
        Me.cmbSPT_BoreholeCorr.BackColor = System.Drawing.Color.White
        Me.cmbSPT_BoreholeCorr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSPT_BoreholeCorr.DropDownWidth = 120
        Me.cmbSPT_BoreholeCorr.Items.AddRange(New Object() {resources.GetString("cmbSPT_BoreholeCorr.Items"), resources.GetString("cmbSPT_BoreholeCorr.Items1"), resources.GetString("cmbSPT_BoreholeCorr.Items2")})
        Me.cmbSPT_BoreholeCorr.Name = "cmbSPT_BoreholeCorr"
        '
        'cmbSPT_RodCorr
        '
        resources.ApplyResources(Me.cmbSPT_RodCorr, "cmbSPT_RodCorr")
        Me.cmbSPT_RodCorr.BackColor = System.Drawing.Color.White
        Me.cmbSPT_RodCorr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSPT_RodCorr.DropDownWidth = 120
        Me.cmbSPT_RodCorr.Items.AddRange(New Object() {resources.GetString("cmbSPT_RodCorr.Items"), resources.GetString("cmbSPT_RodCorr.Items1"), resources.GetString("cmbSPT_RodCorr.Items2"), resources.GetString("cmbSPT_RodCorr.Items3")})
        Me.cmbSPT_RodCorr.Name = "cmbSPT_RodCorr"
        '
        'cmbSPT_DepthCorr
        '
        resources.ApplyResources(Me.cmbSPT_DepthCorr, "cmbSPT_DepthCorr")
        Me.cmbSPT_DepthCorr.BackColor = System.Drawing.Color.White
        Me.cmbSPT_DepthCorr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSPT_DepthCorr.DropDownWidth = 120
        Me.cmbSPT_DepthCorr.Items.AddRange(New Object() {resources.GetString("cmbSPT_DepthCorr.Items"), resources.GetString("cmbSPT_DepthCorr.Items1")})
        Me.cmbSPT_DepthCorr.Name = "cmbSPT_DepthCorr"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Name = "Label23"
        Me.Label23.Tag = "XC"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Name = "Label22"
        Me.Label22.Tag = "XC"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Name = "Label20"
        Me.Label20.Tag = "XC"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Name = "Label21"
        Me.Label21.Tag = "XC"
        '
        'dlgOpen
        '
        resources.ApplyResources(Me.dlgOpen, "dlgOpen")
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnOK.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnOK.ForeColor = System.Drawing.Color.Black
        Me.btnOK.Image = My.Resources.disk_yellow1
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.Image = My.Resources.return16
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmOptions
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.cmbSPT_BoreholeCorr)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.cmbSPT_RodCorr)
        Me.Controls.Add(Me.lnkLog)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.cmbSPT_DepthCorr)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.dgProbes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblF1 As System.Windows.Forms.Label
    Friend WithEvents lblF2 As System.Windows.Forms.Label
    Friend WithEvents lblF3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtWmin As System.Windows.Forms.TextBox
    Friend WithEvents txtWmax As System.Windows.Forms.TextBox
    Friend WithEvents txtQmax As System.Windows.Forms.TextBox
    Friend WithEvents txtQmin As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbH As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbcalcHdeltap As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbcalcSc_deltap As System.Windows.Forms.ComboBox
    Friend WithEvents cmbcalcSe_deltap As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbcalcSc As System.Windows.Forms.ComboBox
    Friend WithEvents cmbcalcSe As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbTarget As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkIgnoreSe As System.Windows.Forms.CheckBox
    Friend WithEvents chkRb As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtXLS As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents optDBSQL2000 As System.Windows.Forms.RadioButton
    Friend WithEvents optDB_Access As System.Windows.Forms.RadioButton
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtServer As System.Windows.Forms.TextBox
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtCustom As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblpath As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnTestCnn As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cmbLang As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cmbSPT_DepthCorr As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSPT_RodCorr As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cmbSPT_BoreholeCorr As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmbSPT_SamplingCorr As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents chkSPTcorrection As System.Windows.Forms.CheckBox
    Friend WithEvents btnBrowseDB As System.Windows.Forms.Button
    Friend WithEvents cmbUnits As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtWstep As System.Windows.Forms.TextBox
    Friend WithEvents txtQstep1 As System.Windows.Forms.TextBox
    Friend WithEvents txtQstep2 As System.Windows.Forms.TextBox
    Friend WithEvents uS1 As System.Windows.Forms.Label
    Friend WithEvents uL3 As System.Windows.Forms.Label
    Friend WithEvents uL2 As System.Windows.Forms.Label
    Friend WithEvents uL1 As System.Windows.Forms.Label
    Friend WithEvents uS4 As System.Windows.Forms.Label
    Friend WithEvents uS3 As System.Windows.Forms.Label
    Friend WithEvents uS2 As System.Windows.Forms.Label
    Friend WithEvents lnkLog As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCompany As System.Windows.Forms.LinkLabel
    Friend WithEvents dgProbes As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents cmbCalc_QuSingle As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents optDBMySQL As System.Windows.Forms.RadioButton
    Friend WithEvents lnkDBhelp As System.Windows.Forms.LinkLabel
    Friend WithEvents btnOpenDB As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents btnBackup As System.Windows.Forms.Button
End Class
