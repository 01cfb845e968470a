' Holds the controls, project and per-form state for a liquefaction analysis, plus helpers that
' edit job info, label the window, compute maximum shear strain and lay out the results grid.
' DoEditJobInfo edits thisProject and then calls UpdateFormCaption, which reads the same
' thisProject for the caption and passes it to updatePublicProjectInfo. MakeupDetailsGrid sets up
' the 16 header captions of dgDetails. getShearStrainMax is a pure function of relative density
' and safety factor.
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
    Public strNotes As String = TextData.GetArabicString("28AGBLt3L4UqSD1")
    Public dgDetails As New C1FlexGrid

    ''' <summary>
    ''' The single project whose job title and info the caption and job-info editing read and
    ''' change.
    ''' </summary>
    Private thisProject As New Project(False)

    Private strMaster As String
    Private strDetail As String
    Private strSPT As String

    Private MySoil() As mdlFuncs.Soil

    Private SPT_cor As Single
    Private Vs_cor As Single
    Private sngK As Single = 1.0
    ''' <summary>
    ''' Starts True when the form is created.
    ''' </summary>
    Private blnLoading As Boolean = True

    ''' <summary>Grid column indexes of dgSPT and dgSoilLayers.</summary>
    Friend Enum enmSPT As Integer
        z = 1
    End Enum
    Friend Enum enmSoilLayers As Integer
        ''' <summary>
        ''' z1 and from both name grid column 1.
        ''' </summary>
        z1 = 1 : from = 1 : [to] = 2 : gama = 4 : fc = 5 : d50 = 6
    End Enum
    ''' <summary>Resource ids for getResourceString.</summary>
    Friend NotInheritable Class rsStrings
        Public Const msgInvalidJobTitle As String = "jobinfo"
        Public Const msgMissingJobData As String = "jobinfo"
        Public Const PgAMissing As String = "PgAMissing"
        Public Const msgGWLMissing As String = "gwl_invalid"
        Public Const mMissing As String = "mMissing"
        Public Const msgDepthSPTMismatch As String = "msgDepthSPTMismatch"
        Public Const lblDepth As String = "depth"
        Public Const lblfrom As String = "lblfrom"
        Public Const lblto As String = "lyrbottom"
        Public Const gama As String = "density"
    End Class
    Private Const rsSaveAs As String = "saveas"
    Friend NotInheritable Class enmSQL
        ''' <summary>
        ''' Returns one more than the largest existing ProjectID. On an empty table SQL Max yields
        ''' NULL, so the result is NULL rather than 1.
        ''' </summary>
        Public Const GetNextLiquefactionID As String = "SELECT Max(ProjectID)+1 FROM Liquefaction"
    End Class

    Public Sub DoEditJobInfo()
        ' The third argument is True for every unit system except Imperial. The caption is
        ' refreshed afterwards so a changed job title shows at once.
        thisProject.EditProjectInfo(False, False, IIf(Units.CurrentUnitSystem <> enUnitSystems.Imperial, True, False), False, True)
        UpdateFormCaption()
    End Sub

    Private Sub UpdateFormCaption()
        On Error Resume Next
        ' Only the text before the first colon is kept, so repeated calls replace the job title
        ' instead of stacking it. For example, "Liquefaction :: Old" becomes "Liquefaction ::
        ' New".
        Me.Text = Me.Text.Split(":"c)(0).TrimEnd() & " :: " & thisProject.JobTitle
        ' Because of On Error Resume Next, an error here or in the caption line is skipped and the
        ' method returns normally.
        updatePublicProjectInfo(thisProject)
    End Sub

    ''' <summary>
    ''' Maximum shear strain (%) from relative density Dr (%) and the factor of safety against
    ''' liquefaction (Idriss and Boulanger, 2008): none from FS 2 up, the limiting strain at or
    ''' below F_alpha, and between them 3.5% (2 - FS)(1 - F_alpha)/(FS - F_alpha).
    ''' </summary>
    Private Function getShearStrainMax(ByVal sngDr As Single, ByVal sngFS As Single) As Single
        ' Dr is converted from percent to a fraction. With Dr = 50%, Dr = 0.5, gLim = 1.859 × 0.6³
        ' ≈ 0.4015, and Fa = 0.032 + 2.35 − 1.5 = 0.882.
        Dim Dr As Double = sngDr / 100
        ' The clamp keeps the limit at zero once Dr reaches 110% or more, where the cube would
        ' turn negative.
        Dim gLim As Double = Math.Max(0, 1.859 * (1.1 - Dr) ^ 3)
        Dim Fa As Double = 0.032 + 4.7 * Dr - 6 * Dr ^ 2
        ' Fa never exceeds about 0.95 for any Dr, so this check runs before the Fa check. The last
        ' formula's denominator is then always positive.
        If sngFS >= 2 Then Return 0
        If sngFS <= Fa Then Return gLim * 100
        ' Continuing Dr = 50%: FS = 1.0 gives 0.035 × 1 × 0.118 / 0.118 = 0.035, so 3.5%. FS = 0.8
        ' (≤ Fa) returns the full 40.15%.
        Return Math.Min(gLim, 0.035 * (2 - sngFS) * (1 - Fa) / (sngFS - Fa)) * 100
    End Function

    Private Sub ShowLiqHelp()
        ShowPeysanjHelp(Me, "45")
    End Sub

    ''' <summary>Columns 0 to 15 as DoCalculate and getCRR write them.</summary>
    Private Sub MakeupDetailsGrid()
        With dgDetails
            ' The column indexes must match those DoCalculate and getCRR write into.
            .Cols.Count = 16
            ' Unit labels come from the current unit system, so the grid must be rebuilt after a
            ' unit change for the headers to stay correct.
            Dim strCaps() As String = {getResourceString("depth") & " (" & getUnitStr_Length() & ")", "Total stress (" & getUnitStr_Stress(False) & ")", _
                "Effective stress (" & getUnitStr_Stress(False) & ")", "D50", "N", "Correction factor", "N corrected", "K", "CRR", "CSR", "Safety factor", _
                "Max. shear strain (%)", "Lateral displacement index", "Vertical strain", "Sr (-100)", "Sr (-75)"}
            For i As Integer = 0 To strCaps.Length - 1
                ' Captions go in row 0, one per column, in the same order as the array.
                .SetData(0, i, strCaps(i))
            Next
            DecorateDetailsGrid(dgDetails)
        End With
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose and not from a finalizer. The base
        ' form is disposed in both cases.
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
