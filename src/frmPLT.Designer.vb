<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPLT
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

    Friend WithEvents txtDepth As System.Windows.Forms.TextBox
    Friend WithEvents txtPLTdia As System.Windows.Forms.TextBox
    Friend WithEvents cmbCond As System.Windows.Forms.ComboBox
    Friend WithEvents chkModify As System.Windows.Forms.CheckBox
    Friend WithEvents chPLT As C1.Win.C1Chart.C1Chart
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblMethod As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents uL1 As System.Windows.Forms.Label
    Friend WithEvents uL2 As System.Windows.Forms.Label
    Friend WithEvents uL3 As System.Windows.Forms.Label
    Friend WithEvents txtGaugeFactor As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgResults As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents dgTest As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPLT))
        Me.cmbCond = New System.Windows.Forms.ComboBox()
        Me.txtPLTdia = New System.Windows.Forms.TextBox()
        Me.txtDepth = New System.Windows.Forms.TextBox()
        Me.chPLT = New C1.Win.C1Chart.C1Chart()
        Me.chkModify = New System.Windows.Forms.CheckBox()
        Me.uL3 = New System.Windows.Forms.Label()
        Me.txtGaugeFactor = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.uL2 = New System.Windows.Forms.Label()
        Me.uL1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblMethod = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgResults = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.dgTest = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        CType(Me.chPLT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgTest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbCond
        '
        resources.ApplyResources(Me.cmbCond, "cmbCond")
        Me.cmbCond.BackColor = System.Drawing.Color.White
        Me.cmbCond.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCond.Items.AddRange(New Object() {resources.GetString("cmbCond.Items"), resources.GetString("cmbCond.Items1"), resources.GetString("cmbCond.Items2")})
        Me.cmbCond.Name = "cmbCond"
        '
        'txtPLTdia
        '
        resources.ApplyResources(Me.txtPLTdia, "txtPLTdia")
        Me.txtPLTdia.BackColor = System.Drawing.Color.White
        Me.txtPLTdia.Name = "txtPLTdia"
        '
        'txtDepth
        '
        resources.ApplyResources(Me.txtDepth, "txtDepth")
        Me.txtDepth.BackColor = System.Drawing.Color.White
        Me.txtDepth.Name = "txtDepth"
        '
        'chPLT
        '
        resources.ApplyResources(Me.chPLT, "chPLT")
        Me.chPLT.BackColor = System.Drawing.Color.Transparent
        Me.chPLT.ForeColor = System.Drawing.Color.Green
        Me.chPLT.Interaction.Enabled = True
        Me.chPLT.Interaction.RotateData = "AxesXY;Alt;Right"
        Me.chPLT.Interaction.ScaleData = "AxesXY;Control;Right"
        Me.chPLT.Interaction.TranslationData = "AxesXY;Shift;Left"
        Me.chPLT.Interaction.ZoomData = "AxesXY;Shift;Right"
        Me.chPLT.Name = "chPLT"
        Me.chPLT.PropBag = resources.GetString("chPLT.PropBag")
        Me.chPLT.Tag = "Plate load test"
        '
        'chkModify
        '
        resources.ApplyResources(Me.chkModify, "chkModify")
        Me.chkModify.BackColor = System.Drawing.Color.Transparent
        Me.chkModify.Checked = True
        Me.chkModify.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkModify.ForeColor = System.Drawing.Color.Black
        Me.chkModify.Name = "chkModify"
        Me.chkModify.UseVisualStyleBackColor = False
        '
        'uL3
        '
        resources.ApplyResources(Me.uL3, "uL3")
        Me.uL3.BackColor = System.Drawing.Color.Transparent
        Me.uL3.ForeColor = System.Drawing.Color.Gray
        Me.uL3.Name = "uL3"
        Me.uL3.Tag = "XC"
        '
        'txtGaugeFactor
        '
        resources.ApplyResources(Me.txtGaugeFactor, "txtGaugeFactor")
        Me.txtGaugeFactor.BackColor = System.Drawing.Color.White
        Me.txtGaugeFactor.Name = "txtGaugeFactor"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Name = "Label2"
        '
        'uL2
        '
        resources.ApplyResources(Me.uL2, "uL2")
        Me.uL2.BackColor = System.Drawing.Color.Transparent
        Me.uL2.ForeColor = System.Drawing.Color.Gray
        Me.uL2.Name = "uL2"
        Me.uL2.Tag = "XC"
        '
        'uL1
        '
        resources.ApplyResources(Me.uL1, "uL1")
        Me.uL1.BackColor = System.Drawing.Color.Transparent
        Me.uL1.ForeColor = System.Drawing.Color.Gray
        Me.uL1.Name = "uL1"
        Me.uL1.Tag = "XC"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Name = "Label3"
        '
        'lblMethod
        '
        resources.ApplyResources(Me.lblMethod, "lblMethod")
        Me.lblMethod.ForeColor = System.Drawing.Color.Black
        Me.lblMethod.Name = "lblMethod"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Name = "Label6"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'dgResults
        '
        resources.ApplyResources(Me.dgResults, "dgResults")
        Me.dgResults.AllowEditing = False
        Me.dgResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.dgResults.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
        Me.dgResults.ExtendLastCol = True
        Me.dgResults.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dgResults.Name = "dgResults"
        Me.dgResults.Rows.Count = 1
        Me.dgResults.Rows.DefaultSize = 17
        Me.dgResults.StyleInfo = resources.GetString("dgResults.StyleInfo")
        Me.dgResults.Tag = "xc"
        '
        'dgTest
        '
        resources.ApplyResources(Me.dgTest, "dgTest")
        Me.dgTest.AllowAddNew = True
        Me.dgTest.AllowDelete = True
        Me.dgTest.BackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.dgTest.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
        Me.dgTest.ExtendLastCol = True
        Me.dgTest.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dgTest.Name = "dgTest"
        Me.dgTest.Rows.Count = 2
        Me.dgTest.Rows.DefaultSize = 17
        Me.dgTest.StyleInfo = resources.GetString("dgTest.StyleInfo")
        Me.dgTest.Tag = "xc"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.DimGray
        Me.Label4.Name = "Label4"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtDepth)
        Me.GroupBox1.Controls.Add(Me.uL3)
        Me.GroupBox1.Controls.Add(Me.chkModify)
        Me.GroupBox1.Controls.Add(Me.uL2)
        Me.GroupBox1.Controls.Add(Me.uL1)
        Me.GroupBox1.Controls.Add(Me.txtGaugeFactor)
        Me.GroupBox1.Controls.Add(Me.txtPLTdia)
        Me.GroupBox1.Controls.Add(Me.cmbCond)
        Me.GroupBox1.Controls.Add(Me.dgTest)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.lblMethod)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Name = "Label5"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.chPLT)
        Me.GroupBox2.Controls.Add(Me.dgResults)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label7.Name = "Label7"
        '
        'frmPLT
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPLT"
        CType(Me.chPLT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgTest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
