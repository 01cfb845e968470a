<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKdyn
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
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFi As System.Windows.Forms.TextBox
    Friend WithEvents txtA As System.Windows.Forms.TextBox
    Friend WithEvents txtB As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents C1ChartKpe As C1.Win.C1Chart.C1Chart
    Friend WithEvents lblKcolumb As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKdyn))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDelta = New System.Windows.Forms.TextBox()
        Me.txtA = New System.Windows.Forms.TextBox()
        Me.btnCalculate = New System.Windows.Forms.Button()
        Me.lblKcolumb = New System.Windows.Forms.Label()
        Me.txtFi = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtB = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblKrankin = New System.Windows.Forms.Label()
        Me.c1chartKae = New C1.Win.C1Chart.C1Chart()
        Me.C1ChartKpe = New C1.Win.C1Chart.C1Chart()
        Me.GroupBox1.SuspendLayout()
        CType(Me.c1chartKae, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1ChartKpe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.lblKrankin)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtDelta)
        Me.GroupBox1.Controls.Add(Me.txtA)
        Me.GroupBox1.Controls.Add(Me.btnCalculate)
        Me.GroupBox1.Controls.Add(Me.lblKcolumb)
        Me.GroupBox1.Controls.Add(Me.txtFi)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtB)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Name = "Label2"
        '
        'txtDelta
        '
        resources.ApplyResources(Me.txtDelta, "txtDelta")
        Me.txtDelta.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.txtDelta.Name = "txtDelta"
        '
        'txtA
        '
        resources.ApplyResources(Me.txtA, "txtA")
        Me.txtA.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.txtA.Name = "txtA"
        '
        'btnCalculate
        '
        resources.ApplyResources(Me.btnCalculate, "btnCalculate")
        Me.btnCalculate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnCalculate.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnCalculate.ForeColor = System.Drawing.Color.Black
        Me.btnCalculate.Image = Global.Peysanj.My.Resources.Resources.calculator
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.UseVisualStyleBackColor = True
        '
        'lblKcolumb
        '
        resources.ApplyResources(Me.lblKcolumb, "lblKcolumb")
        Me.lblKcolumb.BackColor = System.Drawing.Color.Transparent
        Me.lblKcolumb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblKcolumb.Name = "lblKcolumb"
        Me.lblKcolumb.Tag = "font"
        '
        'txtFi
        '
        resources.ApplyResources(Me.txtFi, "txtFi")
        Me.txtFi.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.txtFi.Name = "txtFi"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label6.Name = "Label6"
        Me.Label6.Tag = "font"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label17.Name = "Label17"
        Me.Label17.Tag = "N"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Name = "Label5"
        Me.Label5.Tag = "font"
        '
        'txtB
        '
        resources.ApplyResources(Me.txtB, "txtB")
        Me.txtB.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.txtB.Name = "txtB"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Name = "Label4"
        Me.Label4.Tag = "font"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Name = "Label3"
        Me.Label3.Tag = "font"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Name = "Label1"
        Me.Label1.Tag = "font"
        '
        'lblKrankin
        '
        resources.ApplyResources(Me.lblKrankin, "lblKrankin")
        Me.lblKrankin.BackColor = System.Drawing.Color.Transparent
        Me.lblKrankin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblKrankin.Name = "lblKrankin"
        Me.lblKrankin.Tag = "font"
        '
        'c1chartKae
        '
        resources.ApplyResources(Me.c1chartKae, "c1chartKae")
        Me.c1chartKae.BackColor = System.Drawing.Color.Transparent
        Me.c1chartKae.ForeColor = System.Drawing.Color.Green
        Me.c1chartKae.Interaction.Enabled = True
        Me.c1chartKae.Interaction.RotateData = "AxesXY;Alt;Right"
        Me.c1chartKae.Interaction.ScaleData = "AxesXY;Control;Right"
        Me.c1chartKae.Interaction.TranslationData = "AxesXY;Shift;Left"
        Me.c1chartKae.Interaction.ZoomData = "AxesXY;Shift;Right"
        Me.c1chartKae.Name = "c1chartKae"
        Me.c1chartKae.PropBag = resources.GetString("c1chartKae.PropBag")
        Me.c1chartKae.Tag = "Active Ke"
        Me.c1chartKae.ToolTip.AutoPopDelay = 3000
        Me.c1chartKae.ToolTip.Enabled = True
        '
        'C1ChartKpe
        '
        resources.ApplyResources(Me.C1ChartKpe, "C1ChartKpe")
        Me.C1ChartKpe.BackColor = System.Drawing.Color.Transparent
        Me.C1ChartKpe.ForeColor = System.Drawing.Color.Green
        Me.C1ChartKpe.Interaction.Enabled = True
        Me.C1ChartKpe.Interaction.RotateData = "AxesXY;Alt;Right"
        Me.C1ChartKpe.Interaction.ScaleData = "AxesXY;Control;Right"
        Me.C1ChartKpe.Interaction.TranslationData = "AxesXY;Shift;Left"
        Me.C1ChartKpe.Interaction.ZoomData = "AxesXY;Shift;Right"
        Me.C1ChartKpe.Name = "C1ChartKpe"
        Me.C1ChartKpe.PropBag = resources.GetString("C1ChartKpe.PropBag")
        Me.C1ChartKpe.Tag = "Passive Ke"
        Me.C1ChartKpe.ToolTip.AutoPopDelay = 3000
        Me.C1ChartKpe.ToolTip.Enabled = True
        '
        'frmKdyn
        '
        Me.AcceptButton = Me.btnCalculate
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.c1chartKae)
        Me.Controls.Add(Me.C1ChartKpe)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKdyn"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.c1chartKae, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1ChartKpe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCalculate As System.Windows.Forms.Button
    Friend WithEvents lblKrankin As System.Windows.Forms.Label
    Friend WithEvents txtDelta As System.Windows.Forms.TextBox
    Friend WithEvents c1chartKae As C1.Win.C1Chart.C1Chart
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
