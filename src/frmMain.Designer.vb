<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.c1R1 = New C1.Win.C1Ribbon.C1Ribbon()
        Me.RibbonApplicationMenu1 = New C1.Win.C1Ribbon.RibbonApplicationMenu()
        Me.RibbonConfigToolBar1 = New C1.Win.C1Ribbon.RibbonConfigToolBar()
        Me.RibbonButton3 = New C1.Win.C1Ribbon.RibbonButton()
        Me.tlbClose = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonQat1 = New C1.Win.C1Ribbon.RibbonQat()
        Me.btnOptions1 = New C1.Win.C1Ribbon.RibbonButton()
        Me.tbCommands = New C1.Win.C1Ribbon.RibbonTab()
        Me.grpActions = New C1.Win.C1Ribbon.RibbonGroup()
        Me.btnLoad = New C1.Win.C1Ribbon.RibbonButton()
        Me.btnSave = New C1.Win.C1Ribbon.RibbonButton()
        Me.btnCopy = New C1.Win.C1Ribbon.RibbonButton()
        Me.btnDelete = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator2 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.btnJobInfo = New C1.Win.C1Ribbon.RibbonButton()
        Me.btnCalc = New C1.Win.C1Ribbon.RibbonButton()
        Me.btnDetail = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator8 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.btnExport = New C1.Win.C1Ribbon.RibbonButton()
        Me.btnPrint = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator11 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.btnClosePage = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator1 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.btnExit = New C1.Win.C1Ribbon.RibbonButton()
        Me.tbProjects = New C1.Win.C1Ribbon.RibbonTab()
        Me.RibbonGroup3 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.btnQall = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator13 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.btnStress = New C1.Win.C1Ribbon.RibbonButton()
        Me.btnWallStress = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonGroup5 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.btnPLT = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator3 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.btnPMT = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonGroup6 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.btnLIQ = New C1.Win.C1Ribbon.RibbonButton()
        Me.btnSlope = New C1.Win.C1Ribbon.RibbonButton()
        Me.btnK = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator4 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.RibbonButton1 = New C1.Win.C1Ribbon.RibbonButton()
        Me.tbTools = New C1.Win.C1Ribbon.RibbonTab()
        Me.RibbonGroup8 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.btnOptions11 = New C1.Win.C1Ribbon.RibbonButton()
        Me.btnOptions2 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator7 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.btnTubes = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator12 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.btnWelcomMSG = New C1.Win.C1Ribbon.RibbonToggleButton()
        Me.btnDB = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonGroup2 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.mnuLicenseInfo = New C1.Win.C1Ribbon.RibbonButton()
        Me.mnuLicenseManager = New C1.Win.C1Ribbon.RibbonButton()
        Me.btnCheckUpdates = New C1.Win.C1Ribbon.RibbonButton()
        Me.tbHelp = New C1.Win.C1Ribbon.RibbonTab()
        Me.RibbonGroup9 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.btnAboutPeysanj = New C1.Win.C1Ribbon.RibbonButton()
        Me.btnAboutGallaRa = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonGroup10 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.btnSupport = New C1.Win.C1Ribbon.RibbonButton()
        Me.btnHELP = New C1.Win.C1Ribbon.RibbonButton()
        Me.btnUserManual = New C1.Win.C1Ribbon.RibbonButton()
        Me.btnAB = New C1.Win.C1Ribbon.RibbonButton()
        Me.C1StatusBar1 = New C1.Win.C1Ribbon.C1StatusBar()
        Me.lblPeysanj = New C1.Win.C1Ribbon.RibbonLabel()
        Me.RibbonSeparator6 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.lblUnitsSystem = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator10 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.prgBAR = New C1.Win.C1Ribbon.RibbonProgressBar()
        Me.lblLicenseHolder = New C1.Win.C1Ribbon.RibbonButton()
        Me.dlgOpenf = New System.Windows.Forms.OpenFileDialog()
        Me.dlgSavef = New System.Windows.Forms.SaveFileDialog()
        CType(Me.c1R1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1StatusBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'c1R1
        '
        Me.c1R1.ApplicationMenuHolder = Me.RibbonApplicationMenu1
        Me.c1R1.ConfigToolBarHolder = Me.RibbonConfigToolBar1
        Me.c1R1.Location = New System.Drawing.Point(0, 0)
        Me.c1R1.Name = "c1R1"
        Me.c1R1.QatHolder = Me.RibbonQat1
        Me.c1R1.Size = New System.Drawing.Size(1036, 137)
        Me.c1R1.Tabs.Add(Me.tbCommands)
        Me.c1R1.Tabs.Add(Me.tbProjects)
        Me.c1R1.Tabs.Add(Me.tbTools)
        Me.c1R1.Tabs.Add(Me.tbHelp)
        Me.c1R1.VisualStyle = C1.Win.C1Ribbon.VisualStyle.Office2010Blue
        '
        'RibbonApplicationMenu1
        '
        resources.ApplyResources(Me.RibbonApplicationMenu1, "RibbonApplicationMenu1")
        Me.RibbonApplicationMenu1.Name = "RibbonApplicationMenu1"
        Me.RibbonApplicationMenu1.SmallImage = CType(resources.GetObject("RibbonApplicationMenu1.SmallImage"), System.Drawing.Image)
        Me.RibbonApplicationMenu1.Visible = False
        Me.RibbonApplicationMenu1.Win7Look = True
        '
        'RibbonConfigToolBar1
        '
        Me.RibbonConfigToolBar1.Items.Add(Me.RibbonButton3)
        Me.RibbonConfigToolBar1.Items.Add(Me.tlbClose)
        Me.RibbonConfigToolBar1.Name = "RibbonConfigToolBar1"
        '
        'RibbonButton3
        '
        Me.RibbonButton3.LargeImage = CType(resources.GetObject("RibbonButton3.LargeImage"), System.Drawing.Image)
        Me.RibbonButton3.Name = "RibbonButton3"
        Me.RibbonButton3.SmallImage = CType(resources.GetObject("RibbonButton3.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.RibbonButton3, "RibbonButton3")
        Me.RibbonButton3.Visible = False
        '
        'tlbClose
        '
        resources.ApplyResources(Me.tlbClose, "tlbClose")
        Me.tlbClose.LargeImage = CType(resources.GetObject("tlbClose.LargeImage"), System.Drawing.Image)
        Me.tlbClose.Name = "tlbClose"
        Me.tlbClose.SmallImage = CType(resources.GetObject("tlbClose.SmallImage"), System.Drawing.Image)
        Me.tlbClose.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.Overlay
        Me.tlbClose.Visible = False
        '
        'RibbonQat1
        '
        Me.RibbonQat1.ItemLinks.Add(Me.btnOptions1)
        Me.RibbonQat1.Name = "RibbonQat1"
        Me.RibbonQat1.Visible = False
        '
        'btnOptions1
        '
        Me.btnOptions1.LargeImage = CType(resources.GetObject("btnOptions1.LargeImage"), System.Drawing.Image)
        Me.btnOptions1.Name = "btnOptions1"
        Me.btnOptions1.SmallImage = CType(resources.GetObject("btnOptions1.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btnOptions1, "btnOptions1")
        '
        'tbCommands
        '
        Me.tbCommands.Groups.Add(Me.grpActions)
        Me.tbCommands.Image = CType(resources.GetObject("tbCommands.Image"), System.Drawing.Image)
        Me.tbCommands.Name = "tbCommands"
        resources.ApplyResources(Me.tbCommands, "tbCommands")
        '
        'grpActions
        '
        Me.grpActions.HasLauncherButton = True
        Me.grpActions.Items.Add(Me.btnLoad)
        Me.grpActions.Items.Add(Me.btnSave)
        Me.grpActions.Items.Add(Me.btnCopy)
        Me.grpActions.Items.Add(Me.btnDelete)
        Me.grpActions.Items.Add(Me.RibbonSeparator2)
        Me.grpActions.Items.Add(Me.btnJobInfo)
        Me.grpActions.Items.Add(Me.btnCalc)
        Me.grpActions.Items.Add(Me.btnDetail)
        Me.grpActions.Items.Add(Me.RibbonSeparator8)
        Me.grpActions.Items.Add(Me.btnExport)
        Me.grpActions.Items.Add(Me.btnPrint)
        Me.grpActions.Items.Add(Me.RibbonSeparator11)
        Me.grpActions.Items.Add(Me.btnClosePage)
        Me.grpActions.Items.Add(Me.RibbonSeparator1)
        Me.grpActions.Items.Add(Me.btnExit)
        Me.grpActions.Name = "grpActions"
        resources.ApplyResources(Me.grpActions, "grpActions")
        '
        'btnLoad
        '
        Me.btnLoad.LargeImage = CType(resources.GetObject("btnLoad.LargeImage"), System.Drawing.Image)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.SmallImage = CType(resources.GetObject("btnLoad.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btnLoad, "btnLoad")
        Me.btnLoad.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'btnSave
        '
        Me.btnSave.Enabled = False
        Me.btnSave.LargeImage = CType(resources.GetObject("btnSave.LargeImage"), System.Drawing.Image)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.SmallImage = CType(resources.GetObject("btnSave.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'btnCopy
        '
        Me.btnCopy.Enabled = False
        Me.btnCopy.LargeImage = CType(resources.GetObject("btnCopy.LargeImage"), System.Drawing.Image)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.SmallImage = CType(resources.GetObject("btnCopy.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btnCopy, "btnCopy")
        Me.btnCopy.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'btnDelete
        '
        Me.btnDelete.Enabled = False
        Me.btnDelete.LargeImage = CType(resources.GetObject("btnDelete.LargeImage"), System.Drawing.Image)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.SmallImage = CType(resources.GetObject("btnDelete.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btnDelete, "btnDelete")
        Me.btnDelete.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'RibbonSeparator2
        '
        Me.RibbonSeparator2.Name = "RibbonSeparator2"
        '
        'btnJobInfo
        '
        Me.btnJobInfo.Enabled = False
        Me.btnJobInfo.LargeImage = CType(resources.GetObject("btnJobInfo.LargeImage"), System.Drawing.Image)
        Me.btnJobInfo.Name = "btnJobInfo"
        Me.btnJobInfo.SmallImage = CType(resources.GetObject("btnJobInfo.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btnJobInfo, "btnJobInfo")
        Me.btnJobInfo.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'btnCalc
        '
        Me.btnCalc.Enabled = False
        Me.btnCalc.LargeImage = CType(resources.GetObject("btnCalc.LargeImage"), System.Drawing.Image)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.SmallImage = CType(resources.GetObject("btnCalc.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btnCalc, "btnCalc")
        Me.btnCalc.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'btnDetail
        '
        Me.btnDetail.Enabled = False
        Me.btnDetail.LargeImage = CType(resources.GetObject("btnDetail.LargeImage"), System.Drawing.Image)
        Me.btnDetail.Name = "btnDetail"
        Me.btnDetail.SmallImage = CType(resources.GetObject("btnDetail.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btnDetail, "btnDetail")
        Me.btnDetail.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'RibbonSeparator8
        '
        Me.RibbonSeparator8.Name = "RibbonSeparator8"
        '
        'btnExport
        '
        Me.btnExport.Enabled = False
        Me.btnExport.LargeImage = CType(resources.GetObject("btnExport.LargeImage"), System.Drawing.Image)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.SmallImage = CType(resources.GetObject("btnExport.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btnExport, "btnExport")
        Me.btnExport.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'btnPrint
        '
        Me.btnPrint.Enabled = False
        Me.btnPrint.LargeImage = CType(resources.GetObject("btnPrint.LargeImage"), System.Drawing.Image)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.SmallImage = CType(resources.GetObject("btnPrint.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btnPrint, "btnPrint")
        Me.btnPrint.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'RibbonSeparator11
        '
        Me.RibbonSeparator11.Name = "RibbonSeparator11"
        '
        'btnClosePage
        '
        Me.btnClosePage.LargeImage = CType(resources.GetObject("btnClosePage.LargeImage"), System.Drawing.Image)
        Me.btnClosePage.Name = "btnClosePage"
        Me.btnClosePage.SmallImage = CType(resources.GetObject("btnClosePage.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btnClosePage, "btnClosePage")
        Me.btnClosePage.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'RibbonSeparator1
        '
        Me.RibbonSeparator1.Name = "RibbonSeparator1"
        '
        'btnExit
        '
        resources.ApplyResources(Me.btnExit, "btnExit")
        Me.btnExit.LargeImage = CType(resources.GetObject("btnExit.LargeImage"), System.Drawing.Image)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.SmallImage = CType(resources.GetObject("btnExit.SmallImage"), System.Drawing.Image)
        Me.btnExit.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'tbProjects
        '
        Me.tbProjects.Groups.Add(Me.RibbonGroup3)
        Me.tbProjects.Groups.Add(Me.RibbonGroup5)
        Me.tbProjects.Groups.Add(Me.RibbonGroup6)
        Me.tbProjects.Image = CType(resources.GetObject("tbProjects.Image"), System.Drawing.Image)
        Me.tbProjects.Name = "tbProjects"
        resources.ApplyResources(Me.tbProjects, "tbProjects")
        '
        'RibbonGroup3
        '
        Me.RibbonGroup3.HasLauncherButton = True
        Me.RibbonGroup3.Items.Add(Me.btnQall)
        Me.RibbonGroup3.Items.Add(Me.RibbonSeparator13)
        Me.RibbonGroup3.Items.Add(Me.btnStress)
        Me.RibbonGroup3.Items.Add(Me.btnWallStress)
        Me.RibbonGroup3.Name = "RibbonGroup3"
        resources.ApplyResources(Me.RibbonGroup3, "RibbonGroup3")
        '
        'btnQall
        '
        Me.btnQall.Name = "btnQall"
        Me.btnQall.SmallImage = CType(resources.GetObject("btnQall.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btnQall, "btnQall")
        Me.btnQall.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'RibbonSeparator13
        '
        Me.RibbonSeparator13.Name = "RibbonSeparator13"
        '
        'btnStress
        '
        Me.btnStress.Name = "btnStress"
        Me.btnStress.SmallImage = CType(resources.GetObject("btnStress.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btnStress, "btnStress")
        Me.btnStress.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'btnWallStress
        '
        Me.btnWallStress.Name = "btnWallStress"
        Me.btnWallStress.SmallImage = CType(resources.GetObject("btnWallStress.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btnWallStress, "btnWallStress")
        Me.btnWallStress.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'RibbonGroup5
        '
        Me.RibbonGroup5.HasLauncherButton = True
        Me.RibbonGroup5.Items.Add(Me.btnPLT)
        Me.RibbonGroup5.Items.Add(Me.RibbonSeparator3)
        Me.RibbonGroup5.Items.Add(Me.btnPMT)
        Me.RibbonGroup5.Name = "RibbonGroup5"
        resources.ApplyResources(Me.RibbonGroup5, "RibbonGroup5")
        '
        'btnPLT
        '
        Me.btnPLT.LargeImage = CType(resources.GetObject("btnPLT.LargeImage"), System.Drawing.Image)
        Me.btnPLT.Name = "btnPLT"
        Me.btnPLT.SmallImage = CType(resources.GetObject("btnPLT.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btnPLT, "btnPLT")
        Me.btnPLT.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'RibbonSeparator3
        '
        Me.RibbonSeparator3.Name = "RibbonSeparator3"
        '
        'btnPMT
        '
        Me.btnPMT.Name = "btnPMT"
        Me.btnPMT.SmallImage = CType(resources.GetObject("btnPMT.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btnPMT, "btnPMT")
        Me.btnPMT.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'RibbonGroup6
        '
        Me.RibbonGroup6.HasLauncherButton = True
        Me.RibbonGroup6.Items.Add(Me.btnLIQ)
        Me.RibbonGroup6.Items.Add(Me.btnSlope)
        Me.RibbonGroup6.Items.Add(Me.btnK)
        Me.RibbonGroup6.Items.Add(Me.RibbonSeparator4)
        Me.RibbonGroup6.Items.Add(Me.RibbonButton1)
        Me.RibbonGroup6.Name = "RibbonGroup6"
        resources.ApplyResources(Me.RibbonGroup6, "RibbonGroup6")
        '
        'btnLIQ
        '
        Me.btnLIQ.Name = "btnLIQ"
        Me.btnLIQ.SmallImage = CType(resources.GetObject("btnLIQ.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btnLIQ, "btnLIQ")
        Me.btnLIQ.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'btnSlope
        '
        Me.btnSlope.Name = "btnSlope"
        Me.btnSlope.SmallImage = CType(resources.GetObject("btnSlope.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btnSlope, "btnSlope")
        Me.btnSlope.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'btnK
        '
        Me.btnK.Name = "btnK"
        Me.btnK.SmallImage = CType(resources.GetObject("btnK.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btnK, "btnK")
        Me.btnK.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'RibbonSeparator4
        '
        Me.RibbonSeparator4.Name = "RibbonSeparator4"
        '
        'RibbonButton1
        '
        Me.RibbonButton1.LargeImage = CType(resources.GetObject("RibbonButton1.LargeImage"), System.Drawing.Image)
        Me.RibbonButton1.Name = "RibbonButton1"
        Me.RibbonButton1.SmallImage = CType(resources.GetObject("RibbonButton1.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.RibbonButton1, "RibbonButton1")
        Me.RibbonButton1.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'tbTools
        '
        Me.tbTools.Groups.Add(Me.RibbonGroup8)
        Me.tbTools.Groups.Add(Me.RibbonGroup2)
        Me.tbTools.Image = CType(resources.GetObject("tbTools.Image"), System.Drawing.Image)
        Me.tbTools.Name = "tbTools"
        resources.ApplyResources(Me.tbTools, "tbTools")
        '
        'RibbonGroup8
        '
        Me.RibbonGroup8.Items.Add(Me.btnOptions1)
        Me.RibbonGroup8.Items.Add(Me.btnOptions11)
        Me.RibbonGroup8.Items.Add(Me.btnOptions2)
        Me.RibbonGroup8.Items.Add(Me.RibbonSeparator7)
        Me.RibbonGroup8.Items.Add(Me.btnTubes)
        Me.RibbonGroup8.Items.Add(Me.RibbonSeparator12)
        Me.RibbonGroup8.Items.Add(Me.btnWelcomMSG)
        Me.RibbonGroup8.Items.Add(Me.btnDB)
        Me.RibbonGroup8.Name = "RibbonGroup8"
        resources.ApplyResources(Me.RibbonGroup8, "RibbonGroup8")
        '
        'btnOptions11
        '
        Me.btnOptions11.LargeImage = CType(resources.GetObject("btnOptions11.LargeImage"), System.Drawing.Image)
        Me.btnOptions11.Name = "btnOptions11"
        Me.btnOptions11.SmallImage = CType(resources.GetObject("btnOptions11.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btnOptions11, "btnOptions11")
        '
        'btnOptions2
        '
        Me.btnOptions2.LargeImage = CType(resources.GetObject("btnOptions2.LargeImage"), System.Drawing.Image)
        Me.btnOptions2.Name = "btnOptions2"
        Me.btnOptions2.SmallImage = CType(resources.GetObject("btnOptions2.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btnOptions2, "btnOptions2")
        '
        'RibbonSeparator7
        '
        Me.RibbonSeparator7.Name = "RibbonSeparator7"
        '
        'btnTubes
        '
        Me.btnTubes.LargeImage = CType(resources.GetObject("btnTubes.LargeImage"), System.Drawing.Image)
        Me.btnTubes.Name = "btnTubes"
        Me.btnTubes.SmallImage = CType(resources.GetObject("btnTubes.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btnTubes, "btnTubes")
        Me.btnTubes.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'RibbonSeparator12
        '
        Me.RibbonSeparator12.Name = "RibbonSeparator12"
        '
        'btnWelcomMSG
        '
        Me.btnWelcomMSG.LargeImage = CType(resources.GetObject("btnWelcomMSG.LargeImage"), System.Drawing.Image)
        Me.btnWelcomMSG.Name = "btnWelcomMSG"
        Me.btnWelcomMSG.Pressed = True
        Me.btnWelcomMSG.SmallImage = CType(resources.GetObject("btnWelcomMSG.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btnWelcomMSG, "btnWelcomMSG")
        '
        'btnDB
        '
        Me.btnDB.LargeImage = CType(resources.GetObject("btnDB.LargeImage"), System.Drawing.Image)
        Me.btnDB.Name = "btnDB"
        Me.btnDB.SmallImage = CType(resources.GetObject("btnDB.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btnDB, "btnDB")
        '
        'RibbonGroup2
        '
        Me.RibbonGroup2.Items.Add(Me.mnuLicenseInfo)
        Me.RibbonGroup2.Items.Add(Me.mnuLicenseManager)
        Me.RibbonGroup2.Items.Add(Me.btnCheckUpdates)
        Me.RibbonGroup2.Name = "RibbonGroup2"
        resources.ApplyResources(Me.RibbonGroup2, "RibbonGroup2")
        '
        'mnuLicenseInfo
        '
        Me.mnuLicenseInfo.LargeImage = CType(resources.GetObject("mnuLicenseInfo.LargeImage"), System.Drawing.Image)
        Me.mnuLicenseInfo.Name = "mnuLicenseInfo"
        Me.mnuLicenseInfo.SmallImage = CType(resources.GetObject("mnuLicenseInfo.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.mnuLicenseInfo, "mnuLicenseInfo")
        '
        'mnuLicenseManager
        '
        Me.mnuLicenseManager.LargeImage = CType(resources.GetObject("mnuLicenseManager.LargeImage"), System.Drawing.Image)
        Me.mnuLicenseManager.Name = "mnuLicenseManager"
        Me.mnuLicenseManager.SmallImage = CType(resources.GetObject("mnuLicenseManager.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.mnuLicenseManager, "mnuLicenseManager")
        '
        'btnCheckUpdates
        '
        Me.btnCheckUpdates.LargeImage = CType(resources.GetObject("btnCheckUpdates.LargeImage"), System.Drawing.Image)
        Me.btnCheckUpdates.Name = "btnCheckUpdates"
        Me.btnCheckUpdates.SmallImage = CType(resources.GetObject("btnCheckUpdates.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btnCheckUpdates, "btnCheckUpdates")
        '
        'tbHelp
        '
        Me.tbHelp.Groups.Add(Me.RibbonGroup9)
        Me.tbHelp.Groups.Add(Me.RibbonGroup10)
        Me.tbHelp.Image = CType(resources.GetObject("tbHelp.Image"), System.Drawing.Image)
        Me.tbHelp.Name = "tbHelp"
        resources.ApplyResources(Me.tbHelp, "tbHelp")
        '
        'RibbonGroup9
        '
        Me.RibbonGroup9.HasLauncherButton = True
        Me.RibbonGroup9.Items.Add(Me.btnAboutPeysanj)
        Me.RibbonGroup9.Items.Add(Me.btnAboutGallaRa)
        Me.RibbonGroup9.Name = "RibbonGroup9"
        resources.ApplyResources(Me.RibbonGroup9, "RibbonGroup9")
        '
        'btnAboutPeysanj
        '
        Me.btnAboutPeysanj.LargeImage = CType(resources.GetObject("btnAboutPeysanj.LargeImage"), System.Drawing.Image)
        Me.btnAboutPeysanj.Name = "btnAboutPeysanj"
        Me.btnAboutPeysanj.SmallImage = CType(resources.GetObject("btnAboutPeysanj.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btnAboutPeysanj, "btnAboutPeysanj")
        '
        'btnAboutGallaRa
        '
        Me.btnAboutGallaRa.LargeImage = CType(resources.GetObject("btnAboutGallaRa.LargeImage"), System.Drawing.Image)
        Me.btnAboutGallaRa.Name = "btnAboutGallaRa"
        resources.ApplyResources(Me.btnAboutGallaRa, "btnAboutGallaRa")
        '
        'RibbonGroup10
        '
        Me.RibbonGroup10.HasLauncherButton = True
        Me.RibbonGroup10.Items.Add(Me.btnSupport)
        Me.RibbonGroup10.Items.Add(Me.btnHELP)
        Me.RibbonGroup10.Items.Add(Me.btnUserManual)
        Me.RibbonGroup10.Items.Add(Me.btnAB)
        Me.RibbonGroup10.Name = "RibbonGroup10"
        resources.ApplyResources(Me.RibbonGroup10, "RibbonGroup10")
        '
        'btnSupport
        '
        Me.btnSupport.LargeImage = CType(resources.GetObject("btnSupport.LargeImage"), System.Drawing.Image)
        Me.btnSupport.Name = "btnSupport"
        Me.btnSupport.SmallImage = CType(resources.GetObject("btnSupport.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btnSupport, "btnSupport")
        '
        'btnHELP
        '
        Me.btnHELP.LargeImage = CType(resources.GetObject("btnHELP.LargeImage"), System.Drawing.Image)
        Me.btnHELP.Name = "btnHELP"
        Me.btnHELP.SmallImage = CType(resources.GetObject("btnHELP.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btnHELP, "btnHELP")
        '
        'btnUserManual
        '
        Me.btnUserManual.LargeImage = CType(resources.GetObject("btnUserManual.LargeImage"), System.Drawing.Image)
        Me.btnUserManual.Name = "btnUserManual"
        Me.btnUserManual.SmallImage = My.Resources.Resources.pdf
        resources.ApplyResources(Me.btnUserManual, "btnUserManual")
        '
        'btnAB
        '
        Me.btnAB.LargeImage = CType(resources.GetObject("btnAB.LargeImage"), System.Drawing.Image)
        Me.btnAB.Name = "btnAB"
        Me.btnAB.SmallImage = CType(resources.GetObject("btnAB.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btnAB, "btnAB")
        Me.btnAB.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        Me.btnAB.Visible = False
        '
        'C1StatusBar1
        '
        Me.C1StatusBar1.LeftPaneItems.Add(Me.lblPeysanj)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonSeparator6)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.lblUnitsSystem)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonSeparator10)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.prgBAR)
        Me.C1StatusBar1.Location = New System.Drawing.Point(0, 527)
        Me.C1StatusBar1.Name = "C1StatusBar1"
        Me.C1StatusBar1.RightPaneItems.Add(Me.lblLicenseHolder)
        Me.C1StatusBar1.Size = New System.Drawing.Size(1036, 22)
        Me.C1StatusBar1.VisualStyle = C1.Win.C1Ribbon.VisualStyle.Office2010Blue
        '
        'lblPeysanj
        '
        resources.ApplyResources(Me.lblPeysanj, "lblPeysanj")
        Me.lblPeysanj.Name = "lblPeysanj"
        Me.lblPeysanj.Visible = False
        '
        'RibbonSeparator6
        '
        Me.RibbonSeparator6.Name = "RibbonSeparator6"
        Me.RibbonSeparator6.Visible = False
        '
        'lblUnitsSystem
        '
        Me.lblUnitsSystem.Name = "lblUnitsSystem"
        Me.lblUnitsSystem.SmallImage = CType(resources.GetObject("lblUnitsSystem.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.lblUnitsSystem, "lblUnitsSystem")
        '
        'RibbonSeparator10
        '
        Me.RibbonSeparator10.Name = "RibbonSeparator10"
        '
        'prgBAR
        '
        resources.ApplyResources(Me.prgBAR, "prgBAR")
        Me.prgBAR.Name = "prgBAR"
        Me.prgBAR.Visible = False
        '
        'lblLicenseHolder
        '
        Me.lblLicenseHolder.Name = "lblLicenseHolder"
        Me.lblLicenseHolder.SmallImage = CType(resources.GetObject("lblLicenseHolder.SmallImage"), System.Drawing.Image)
        '
        'dlgOpenf
        '
        resources.ApplyResources(Me.dlgOpenf, "dlgOpenf")
        '
        'dlgSavef
        '
        resources.ApplyResources(Me.dlgSavef, "dlgSavef")
        '
        'frmMain
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.TileBG
        Me.Controls.Add(Me.C1StatusBar1)
        Me.Controls.Add(Me.c1R1)
        Me.HelpButton = True
        Me.IsMdiContainer = True
        Me.Name = "frmMain"
        Me.Opacity = 0R
        Me.Tag = "xc"
        CType(Me.c1R1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1StatusBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents c1R1 As C1.Win.C1Ribbon.C1Ribbon
    Friend WithEvents RibbonConfigToolBar1 As C1.Win.C1Ribbon.RibbonConfigToolBar
    Friend WithEvents RibbonQat1 As C1.Win.C1Ribbon.RibbonQat
    Friend WithEvents C1StatusBar1 As C1.Win.C1Ribbon.C1StatusBar
    Friend WithEvents lblPeysanj As C1.Win.C1Ribbon.RibbonLabel
    Friend WithEvents prgBAR As C1.Win.C1Ribbon.RibbonProgressBar
    Friend WithEvents RibbonApplicationMenu1 As C1.Win.C1Ribbon.RibbonApplicationMenu
    Friend WithEvents dlgOpenf As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlgSavef As System.Windows.Forms.SaveFileDialog
    Friend WithEvents tlbClose As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents btnExit As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents btnQall As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents btnCalc As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents tbProjects As C1.Win.C1Ribbon.RibbonTab
    Friend WithEvents btnLoad As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonGroup3 As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents RibbonSeparator13 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents btnStress As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents btnWallStress As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonGroup5 As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents btnPLT As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator3 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents btnPMT As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonGroup6 As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents btnLIQ As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents btnSlope As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents btnK As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator4 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents RibbonButton1 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents tbCommands As C1.Win.C1Ribbon.RibbonTab
    Friend WithEvents grpActions As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents RibbonSeparator2 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents btnDetail As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents btnPrint As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator1 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents tbTools As C1.Win.C1Ribbon.RibbonTab
    Friend WithEvents RibbonGroup8 As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents btnOptions1 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents btnOptions2 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents btnTubes As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents btnDB As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents btnAB As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents btnSupport As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents tbHelp As C1.Win.C1Ribbon.RibbonTab
    Friend WithEvents RibbonGroup9 As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents btnAboutPeysanj As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents btnAboutGallaRa As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonGroup10 As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents btnUserManual As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents btnHELP As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonGroup2 As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents mnuLicenseManager As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator7 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents RibbonButton3 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator6 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents btnExport As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents btnJobInfo As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents btnDelete As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator8 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents lblUnitsSystem As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents lblLicenseHolder As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator10 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents btnCheckUpdates As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator12 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents btnWelcomMSG As C1.Win.C1Ribbon.RibbonToggleButton
    Friend WithEvents btnCopy As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents btnSave As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents mnuLicenseInfo As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents btnOptions11 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator11 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents btnClosePage As C1.Win.C1Ribbon.RibbonButton
End Class
