Partial Class frmLiquefaction
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblDisp As System.Windows.Forms.Label
    Friend WithEvents txtDispParam As System.Windows.Forms.TextBox
    Friend WithEvents lblLD As System.Windows.Forms.Label
    Friend WithEvents lblVertS As System.Windows.Forms.Label
    Friend WithEvents tabResult As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_ch1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_ch2 As System.Windows.Forms.TabPage
    Friend WithEvents C1ChartSr As C1.Win.C1Chart.C1Chart
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents uL1 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents dgSPT As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents dgSoilLayers As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label3 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPGA = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtGWL = New System.Windows.Forms.TextBox()
        Me.uL1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtM = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtMinSF = New System.Windows.Forms.TextBox()
        Me.lblMethod = New System.Windows.Forms.Label()
        Me.cmbMethod = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbMSF = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.optSPT = New System.Windows.Forms.RadioButton()
        Me.optVs = New System.Windows.Forms.RadioButton()
        Me.optBPT = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.optFreeFace = New System.Windows.Forms.RadioButton()
        Me.optSlope = New System.Windows.Forms.RadioButton()
        Me.lblDisp = New System.Windows.Forms.Label()
        Me.txtDispParam = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblLDI = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblLD = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblVertS = New System.Windows.Forms.Label()
        Me.btnLoadFromFile = New System.Windows.Forms.Button()
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.tabInfo = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dgSPT = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.dgSoilLayers = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tabResult = New System.Windows.Forms.TabControl()
        Me.TabPage_ch1 = New System.Windows.Forms.TabPage()
        Me.TabPage_ch2 = New System.Windows.Forms.TabPage()
        Me.C1ChartSPT = New C1.Win.C1Chart.C1Chart()
        Me.C1ChartLR = New C1.Win.C1Chart.C1Chart()
        Me.c1ChartSF = New C1.Win.C1Chart.C1Chart()
        Me.C1ChartLD = New C1.Win.C1Chart.C1Chart()
        Me.C1ChartSr = New C1.Win.C1Chart.C1Chart()
        Me.GroupBox2.SuspendLayout()
        Me.tabInfo.SuspendLayout()
        Me.tabResult.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.txtPGA, Me.Label2, Me.txtGWL, Me.uL1, Me.Label4, Me.txtM, Me.Label5, Me.txtMinSF, Me.lblMethod, Me.cmbMethod, Me.Label6, Me.cmbMSF, Me.Label7, Me.optSPT, Me.optVs, Me.optBPT})
        Me.GroupBox2.Location = New System.Drawing.Point(8, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(330, 212)
        Me.GroupBox2.Text = "Parameters"
        Me.Label1.Location = New System.Drawing.Point(8, 22) : Me.Label1.Size = New System.Drawing.Size(150, 20) : Me.Label1.Text = "Peak ground acceleration (g)"
        Me.txtPGA.Location = New System.Drawing.Point(170, 20) : Me.txtPGA.Size = New System.Drawing.Size(70, 20) : Me.txtPGA.Text = "0.3"
        Me.Label2.Location = New System.Drawing.Point(8, 48) : Me.Label2.Size = New System.Drawing.Size(150, 20) : Me.Label2.Text = "Ground water level"
        Me.txtGWL.Location = New System.Drawing.Point(170, 46) : Me.txtGWL.Size = New System.Drawing.Size(70, 20) : Me.txtGWL.Text = "1"
        Me.uL1.Location = New System.Drawing.Point(246, 48) : Me.uL1.Size = New System.Drawing.Size(60, 20)
        Me.Label4.Location = New System.Drawing.Point(8, 74) : Me.Label4.Size = New System.Drawing.Size(150, 20) : Me.Label4.Text = "Earthquake magnitude (M)"
        Me.txtM.Location = New System.Drawing.Point(170, 72) : Me.txtM.Size = New System.Drawing.Size(70, 20) : Me.txtM.Text = "7.5"
        Me.Label5.Location = New System.Drawing.Point(8, 100) : Me.Label5.Size = New System.Drawing.Size(150, 20) : Me.Label5.Text = "Minimum safety factor"
        Me.txtMinSF.Location = New System.Drawing.Point(170, 98) : Me.txtMinSF.Size = New System.Drawing.Size(70, 20) : Me.txtMinSF.Text = "1.2"
        Me.lblMethod.Location = New System.Drawing.Point(8, 128) : Me.lblMethod.Size = New System.Drawing.Size(60, 20) : Me.lblMethod.Text = "CRR"
        Me.cmbMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMethod.Location = New System.Drawing.Point(70, 125) : Me.cmbMethod.Size = New System.Drawing.Size(250, 21)
        Me.cmbMethod.Items.AddRange(New Object() {"Iwasaki et al. (1978)", "Seed et al. (1985)", "B&P", "Robertson-Abrahamson", "Youd et al. (2001)", "Seed and Idriss (2003)", "Fine content, K by stress", "Fine content, K by N"})
        Me.Label6.Location = New System.Drawing.Point(8, 156) : Me.Label6.Size = New System.Drawing.Size(60, 20) : Me.Label6.Text = "MSF"
        Me.cmbMSF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMSF.Location = New System.Drawing.Point(70, 153) : Me.cmbMSF.Size = New System.Drawing.Size(250, 21)
        Me.cmbMSF.Items.AddRange(New Object() {"Iranian hazard analysis", "Idriss (Boulanger and Idriss 2004)", "Japanese (Iwasaki et al. 1978)", "Kishida (Kishida 1969)", "Ohsaki (Ohsaki and Iwasaki 1973)", "Seed (Seed et al. 1975)"})
        Me.Label7.Location = New System.Drawing.Point(8, 184) : Me.Label7.Size = New System.Drawing.Size(60, 20) : Me.Label7.Text = "Test"
        Me.optSPT.Location = New System.Drawing.Point(70, 182) : Me.optSPT.Size = New System.Drawing.Size(60, 20) : Me.optSPT.Text = "SPT" : Me.optSPT.Checked = True
        Me.optVs.Location = New System.Drawing.Point(140, 182) : Me.optVs.Size = New System.Drawing.Size(60, 20) : Me.optVs.Text = "Vs"
        Me.optBPT.Location = New System.Drawing.Point(210, 182) : Me.optBPT.Size = New System.Drawing.Size(60, 20) : Me.optBPT.Text = "BPT"
        Me.Label9.Location = New System.Drawing.Point(16, 230) : Me.Label9.Size = New System.Drawing.Size(60, 20) : Me.Label9.Text = "Ground"
        Me.optFreeFace.Location = New System.Drawing.Point(78, 228) : Me.optFreeFace.Size = New System.Drawing.Size(90, 20) : Me.optFreeFace.Text = "Free face"
        Me.optSlope.Location = New System.Drawing.Point(178, 228) : Me.optSlope.Size = New System.Drawing.Size(90, 20) : Me.optSlope.Text = "Slope" : Me.optSlope.Checked = True
        Me.lblDisp.Location = New System.Drawing.Point(16, 256) : Me.lblDisp.Size = New System.Drawing.Size(150, 20) : Me.lblDisp.Text = "Slope ratio / free face ratio"
        Me.txtDispParam.Location = New System.Drawing.Point(178, 254) : Me.txtDispParam.Size = New System.Drawing.Size(70, 20) : Me.txtDispParam.Text = "0.5"
        Me.Label8.Location = New System.Drawing.Point(16, 290) : Me.Label8.Size = New System.Drawing.Size(150, 20) : Me.Label8.Text = "Lateral displacement index"
        Me.lblLDI.Location = New System.Drawing.Point(178, 290) : Me.lblLDI.Size = New System.Drawing.Size(150, 20)
        Me.Label11.Location = New System.Drawing.Point(16, 316) : Me.Label11.Size = New System.Drawing.Size(150, 20) : Me.Label11.Text = "Lateral displacement"
        Me.lblLD.Location = New System.Drawing.Point(178, 316) : Me.lblLD.Size = New System.Drawing.Size(150, 20) : Me.lblLD.Tag = ""
        Me.Label13.Location = New System.Drawing.Point(16, 342) : Me.Label13.Size = New System.Drawing.Size(150, 20) : Me.Label13.Text = "Vertical settlement"
        Me.lblVertS.Location = New System.Drawing.Point(178, 342) : Me.lblVertS.Size = New System.Drawing.Size(150, 20) : Me.lblVertS.Tag = ""
        Me.btnLoadFromFile.Location = New System.Drawing.Point(16, 380) : Me.btnLoadFromFile.Size = New System.Drawing.Size(150, 26) : Me.btnLoadFromFile.Text = "Load from file" : Me.btnLoadFromFile.Visible = False
        '
        'tabInfo
        '
        Me.tabInfo.Controls.Add(Me.TabPage1)
        Me.tabInfo.Controls.Add(Me.TabPage2)
        Me.tabInfo.Location = New System.Drawing.Point(346, 4)
        Me.tabInfo.Size = New System.Drawing.Size(640, 220)
        Me.tabInfo.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabPage1.Text = "Field test"
        Me.TabPage1.Controls.Add(Me.dgSPT)
        Me.TabPage2.Text = "Soil layers"
        Me.TabPage2.Controls.Add(Me.dgSoilLayers)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Bottom : Me.Label3.Size = New System.Drawing.Size(600, 18) : Me.Label3.Text = "Layers from the surface down; fines content (FC) in %, D50 in mm."
        '
        'dgSPT: depth ("N(Field)"), test value ("Unit"), correction depth and factor (16, 17)
        '
        Me.dgSPT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgSPT.AllowAddNew = True
        Me.dgSPT.ColumnInfo = "|#|30;N(Field)|Depth|90|Double;Unit|N|90|Double;|;|;|;|;|;|;|;|;|;|;|;|;|;Z_N1_N2|Correction depth|110|Double;Z_corr_factor|Correction factor|110|Double"
        For i As Integer = 3 To 15 : Me.dgSPT.Cols(i).Visible = False : Next
        '
        'dgSoilLayers: columns as enmSoilLayers
        '
        Me.dgSoilLayers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgSoilLayers.AllowAddNew = True
        Me.dgSoilLayers.ColumnInfo = "|#|30;Z1|From|80|Double;Z2|To|80|Double;Thickness|Thickness|80|Double;Density|Unit weight|90|Double;FC|FC (%)|70|Double;D50|D50 (mm)|70|Double;|"
        Me.dgSoilLayers.Cols(7).Visible = False
        '
        'tabResult
        '
        Me.tabResult.Controls.Add(Me.TabPage_ch1)
        Me.tabResult.Controls.Add(Me.TabPage_ch2)
        Me.tabResult.Location = New System.Drawing.Point(346, 230)
        Me.tabResult.Size = New System.Drawing.Size(640, 400)
        Me.tabResult.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabPage_ch1.Text = "Field test, CSR and CRR, safety factor"
        Me.TabPage_ch1.Controls.AddRange(New System.Windows.Forms.Control() {Me.C1ChartSPT, Me.C1ChartLR, Me.c1ChartSF})
        Me.TabPage_ch2.Text = "Shear strain, residual strength"
        Me.TabPage_ch2.Controls.AddRange(New System.Windows.Forms.Control() {Me.C1ChartLD, Me.C1ChartSr})
        Me.C1ChartSPT.Location = New System.Drawing.Point(4, 4) : Me.C1ChartSPT.Size = New System.Drawing.Size(205, 360)
        Me.C1ChartSPT.PropBag = "Field S.P.T|C.S.P.T;#N|Depth"
        Me.C1ChartLR.Location = New System.Drawing.Point(213, 4) : Me.C1ChartLR.Size = New System.Drawing.Size(205, 360)
        Me.C1ChartLR.PropBag = "CSR|CRR;#CSR, CRR|Depth"
        Me.c1ChartSF.Location = New System.Drawing.Point(422, 4) : Me.c1ChartSF.Size = New System.Drawing.Size(205, 360)
        Me.c1ChartSF.PropBag = "Safety factor|Minimum safety factor;#Safety factor|Depth"
        Me.C1ChartLD.Location = New System.Drawing.Point(4, 4) : Me.C1ChartLD.Size = New System.Drawing.Size(300, 360)
        Me.C1ChartLD.PropBag = "Maximum shear strain;#Liquefaction Potential|Depth"
        Me.C1ChartSr.Location = New System.Drawing.Point(310, 4) : Me.C1ChartSr.Size = New System.Drawing.Size(300, 360)
        Me.C1ChartSr.PropBag = "Sr (-75)|Sr (-100);#Cyclic Shear|Depth"
        '
        'frmLiquefaction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(994, 636)
        Me.Controls.Add(Me.tabResult)
        Me.Controls.Add(Me.tabInfo)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label9, Me.optFreeFace, Me.optSlope, Me.lblDisp, Me.txtDispParam, Me.Label8, Me.lblLDI, Me.Label11, Me.lblLD, Me.Label13, Me.lblVertS, Me.btnLoadFromFile})
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLiquefaction"
        Me.Text = "Liquefaction"
        Me.GroupBox2.ResumeLayout(False)
        Me.tabInfo.ResumeLayout(False)
        Me.tabResult.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
End Class
