Option Explicit On

Imports C1.Win.C1FlexGrid
Imports NovoTools.Utilities
Imports mdlFuncs
Imports NovoTools

Partial Public Class frmLiquefaction
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmbMethod As System.Windows.Forms.ComboBox
    Friend WithEvents lblMethod As System.Windows.Forms.Label
    Friend WithEvents txtPGA As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMinSF As System.Windows.Forms.TextBox
    Friend WithEvents C1ChartLR As C1.Win.C1Chart.C1Chart
    Friend WithEvents c1ChartSF As C1.Win.C1Chart.C1Chart
    Friend WithEvents C1ChartSPT As C1.Win.C1Chart.C1Chart
    Friend WithEvents txtGWL As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tabInfo As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtM As System.Windows.Forms.TextBox
    Friend WithEvents cmbMSF As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents optSPT As System.Windows.Forms.RadioButton
    Friend WithEvents optVs As System.Windows.Forms.RadioButton
    Friend WithEvents optBPT As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnLoadFromFile As System.Windows.Forms.Button
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblLDI As System.Windows.Forms.Label
    Friend WithEvents C1ChartLD As C1.Win.C1Chart.C1Chart
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents optFreeFace As System.Windows.Forms.RadioButton
    Friend WithEvents optSlope As System.Windows.Forms.RadioButton

    Public ProjectID As Long
    Public blnDeleted As Boolean
    ''' <summary>
    ''' Default note text is set when the form is created, before any project data is loaded.
    ''' </summary>
    Public strNotes As String = TextData.GetArabicString("28AGBLt3L4UqSD1")
    Public dgDetails As New C1FlexGrid

    Private thisProject As New Project(False)

    Private strMaster As String
    Private strDetail As String
    Private strSPT As String

    ''' <summary>
    ''' Stays Nothing until an array is assigned, so reading it before layers are loaded needs a
    ''' Nothing check.
    ''' </summary>
    Private MySoil() As mdlFuncs.Soil

    Private SPT_cor As Single
    Private Vs_cor As Single
    Private sngK As Single = 1.0
    ''' <summary>
    ''' Field initializers run before InitializeComponent in the constructor, so this is already
    ''' True while the designer code sets up controls.
    ''' </summary>
    Private blnLoading As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call, not from the
        ' finalizer, where they may already be gone.
        If disposing Then
            ' The container can be Nothing when the designer added no component that needs one.
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        ' The base form must always dispose its own handles, whether or not disposing is True.
        MyBase.Dispose(disposing)
    End Sub
End Class
