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
End Class
