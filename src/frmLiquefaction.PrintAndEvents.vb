' Builds a printed report of the liquefaction analysis and handles the form's chart, option, help
' and closing events. DoPrint fills the shared preview form's print document with an input
' summary, three grid tables, a results text block and five chart images, then generates the
' document and shows the preview. The method, option and MSF-curve handlers rerun DoCalculate so
' results follow each change. getMSF supplies the magnitude scaling factor that DoPrint also
' prints. The closing handler offers to save unless the record was flagged as deleted.
Imports C1.Win.C1FlexGrid
Imports NovoTools.Utility.Windows
Imports NovoTools.Utility.General
Imports System.Math
Imports C1.C1Preview
Imports C1.C1Report
Imports C1.Win.C1Report

Partial Public Class frmLiquefaction
    Inherits System.Windows.Forms.Form

#Region " Controls "
#End Region

#Region " Variables "
#End Region

#Region " Sub Routines "
  ''' <summary>
  ''' Appends each item to the preview document's body in print order, calling InitPrintDoc before
  ''' anything is added, and shows the wait cursor until the document is generated.
  ''' </summary>
  Sub DoPrint()
    Me.Cursor = Cursors.WaitCursor
    Dim PP As RenderImage
    Dim RP As RenderText = New RenderText("")
    PP = New RenderImage
    Dim tbl As RenderTable = New RenderTable(dgSoilLayers.Rows.Count + 7, 4)

    With frmPreview.c1PrnDoc
      frmPreview.InitPrintDoc(getResourceString(18684), thisProject)
      ' The input summary lists PGA, magnitude, groundwater level with its unit, the method, the
      ' MSF curve, the computed MSF and the minimum safety factor, and it starts on a new page.
      RP = New RenderText(getResourceString(18748) & txtPGA.Text & getResourceString(18772) & txtM.Text & vbNewLine)
      With RP
        .Text &= getResourceString(18784) & txtGWL.Text & getResourceString(3978) & uL1.Text & vbNewLine
        .Text &= getResourceString(18816) & cmbMethod.Text & vbNewLine
        .Text &= getResourceString(18856) & cmbMSF.Text & vbNewLine
        ' Val gives 0 for text that isn't numeric, and getMSF clamps that to 5.5. With the Idriss
        ' curve this prints (7.5/5.5)^2.56, rounded to 2.21.
        .Text &= getResourceString(18886) & Round(getMSF(Val(txtM.Text)), 2) & vbNewLine
        .Text &= getResourceString(18902) & txtMinSF.Text & vbNewLine
        .BreakBefore = BreakEnum.Page
      End With
      .Body.Children.Add(RP)
      tbl = mdlFuncs.CreatTableFromFlexgrid(dgSPT, 2, 6, 4)
      .Body.Children.Add(tbl)
      ' The body holds this same table object, so setting BreakAfter after the Add still changes
      ' the printed table.
      tbl.BreakAfter = BreakEnum.Page
      tbl = mdlFuncs.CreatTableFromFlexgrid(dgSoilLayers, 8, 6, 6)
      .Body.Children.Add(tbl)
      RP = New RenderText("")
      RP.BreakAfter = BreakEnum.Page
      .Body.Children.Add(RP)

      tbl = mdlFuncs.CreatTableFromFlexgrid(dgDetails, 2, 7.5, 17)
      RP.BreakBefore = BreakEnum.Page
      RP.BreakAfter = BreakEnum.Page
      .Body.Children.Add(tbl)

      ' The results heading uses the "Unit" cell in row 0 of dgSPT, which opt_CheckedChanged sets
      ' to match the chosen test type.
      RP = New RenderText(getResourceString(18978) & dgSPT.GetData(0, "Unit").ToString & getResourceString(19144))
      With RP
        .Text &= getResourceString(19656) & lblLD.Text & vbNewLine & lblVertS.Text
        .BreakAfter = BreakEnum.Page
      End With
      .Body.Children.Add(RP)

      RP = New RenderText("") : RP.BreakBefore = BreakEnum.Page : .Body.Children.Add(RP)

      ' The first chart starts a new page, and the rest use column breaks with explicit X and Y
      ' positions. Three charts at scale 0.85 and width 4 share Y = 3, and two at scale 0.9 share
      ' Y = 16.
      PP = New RenderImage(mdlFuncs.myProject.GenerateImageFromChart(C1ChartSPT, 0.85, False)) : PP.BreakBefore = BreakEnum.Page : PP.X = 2 : PP.Y = 3 : PP.Width = 4 : .Body.Children.Add(PP)

      PP = New RenderImage(mdlFuncs.myProject.GenerateImageFromChart(C1ChartLR, 0.85, False)) : PP.BreakBefore = BreakEnum.Column : PP.X = 8 : PP.Y = 3 : PP.Width = 4 : .Body.Children.Add(PP)

      PP = New RenderImage(mdlFuncs.myProject.GenerateImageFromChart(c1ChartSF, 0.85, False)) : PP.BreakBefore = BreakEnum.Column : PP.X = 15 : PP.Y = 3 : PP.Width = 4 : .Body.Children.Add(PP)

      PP = New RenderImage(mdlFuncs.myProject.GenerateImageFromChart(C1ChartLD, 0.9, False)) : PP.BreakBefore = BreakEnum.Column : PP.X = 3.5 : PP.Y = 16 : .Body.Children.Add(PP)
      PP = New RenderImage(mdlFuncs.myProject.GenerateImageFromChart(C1ChartSr, 0.9, False)) : PP.BreakBefore = BreakEnum.Column : PP.X = 10 : PP.Y = 16 : .Body.Children.Add(PP)
      ' Errors raised while generating are ignored, so the cursor is still restored and the
      ' preview still opens.
      On Error Resume Next
      .Generate()
    End With

    Me.Cursor = Cursors.Default

    frmPreview.Show()

  End Sub

#End Region

#Region " Event Handling "
  Private Sub C1ChartLR_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles C1ChartLR.MouseUp
    mdlFuncs.ShowChartTool(C1ChartLR)
  End Sub

  Private Sub C1ChartLR_ShowTooltip(ByVal sender As Object, ByVal e As C1.Win.C1Chart.ShowTooltipEventArgs) Handles C1ChartLR.ShowTooltip
    On Error Resume Next
    ' Converts the mouse position to chart coordinates. The tooltip is set only when GetDataPoint
    ' finds a point there, and it shows the chart name and both values rounded to two places. The
    ' late-bound call on sender depends on Option Strict being off.
    Dim TP As Point = C1ChartLR.PointToClient(MousePosition), dblY As Double, dblY2 As Double
    If sender.CreateRefreshDataManager.GetDataPoint(TP.X, TP.Y, dblY, dblY2) Then
      e.TooltipText = sender.Name & vbNewLine & getResourceString(7814) & System.Math.Round(dblY, 2) & vbNewLine & getResourceString(7822) & System.Math.Round(dblY2, 2)
    End If
  End Sub

  Private Sub C1ChartLD_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles C1ChartLD.MouseUp
    mdlFuncs.ShowChartTool(C1ChartLD)
  End Sub

  Private Sub C1ChartSr_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles C1ChartSr.MouseUp
    mdlFuncs.ShowChartTool(C1ChartSr)
  End Sub

  Private Sub optSlope_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSlope.CheckedChanged
    DoCalculate()
  End Sub

  Private Sub c1ChartSF_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles c1ChartSF.MouseUp
    mdlFuncs.ShowChartTool(c1ChartSF)
  End Sub

  Private Sub c1ChartSF_ShowTooltip(ByVal sender As Object, ByVal e As C1.Win.C1Chart.ShowTooltipEventArgs) Handles c1ChartSF.ShowTooltip
    On Error Resume Next
    Dim TP As Point = c1ChartSF.PointToClient(MousePosition), dblY As Double, dblY2 As Double
    If sender.CreateRefreshDataManager.GetDataPoint(TP.X, TP.Y, dblY, dblY2) Then
      e.TooltipText = sender.Name & vbNewLine & getResourceString(7814) & System.Math.Round(dblY, 2) & vbNewLine & getResourceString(7822) & System.Math.Round(dblY2, 2)
    End If
  End Sub

  Private Sub C1ChartSPT_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles C1ChartSPT.MouseUp
    mdlFuncs.ShowChartTool(C1ChartSPT)
  End Sub

  Private Sub C1ChartSPT_ShowTooltip(ByVal sender As Object, ByVal e As C1.Win.C1Chart.ShowTooltipEventArgs) Handles C1ChartSPT.ShowTooltip
    ' The Dim runs before On Error Resume Next, so an error in PointToClient here is not
    ' suppressed, unlike the other two tooltip handlers.
    Dim TP As Point = C1ChartSPT.PointToClient(MousePosition), dblY As Double, dblY2 As Double
    On Error Resume Next
    If sender.CreateRefreshDataManager.GetDataPoint(TP.X, TP.Y, dblY, dblY2) Then
      e.TooltipText = sender.Name & vbNewLine & getResourceString(7814) & System.Math.Round(dblY, 2) & vbNewLine & getResourceString(7822) & System.Math.Round(dblY2, 2)
    End If
  End Sub

  Private Sub ThisFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
    Dim IntReply As Integer
    ' A deleted record closes with no save prompt.
    If blnDeleted Then Exit Sub
    ' Yes saves, No closes without saving, and Cancel keeps the window open.
    IntReply = MsgBox(mdlFuncs.getResourceString(getResourceString(7830)) + getResourceString(7854), MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, getResourceString(8044))
    If IntReply = MsgBoxResult.Yes Then
      ' The form stays open when DoSave returns False, so unsaved work isn't lost when a save
      ' fails.
      e.Cancel = Not DoSave(False)
    ElseIf IntReply = MsgBoxResult.Cancel Then
      e.Cancel = True
    End If
    Me.Cursor = Cursors.Default
  End Sub

  Private Sub ShowCHMhelp(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
    ShowLiqHelp()
  End Sub

  Private Sub cmbMethod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMethod.SelectedIndexChanged
    DoCalculate()
  End Sub

  ''' <summary>
  ''' Switching options raises CheckedChanged for both the cleared and the newly checked button, so
  ''' this writes the unit label and runs DoCalculate once for each.
  ''' </summary>
  Private Sub opt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSPT.CheckedChanged, optBPT.CheckedChanged, optVs.CheckedChanged
    On Error Resume Next
    If optSPT.Checked Then
      dgSPT.SetData(0, "Unit", getResourceString(19760))
    ElseIf optVs.Checked Then
      dgSPT.SetData(0, "Unit", getResourceString(18078))
    ElseIf optBPT.Checked Then
      dgSPT.SetData(0, "Unit", getResourceString(19770))
    End If
    DoCalculate()
  End Sub

  ''' <summary>
  ''' Magnitude 7.5 returns 1 before any clamping, whichever curve is selected. Other magnitudes are
  ''' clamped to the range 5.5 to 8.5, so every curve is evaluated only inside the range its
  ''' polynomial covers.
  ''' </summary>
  Private Function getMSF(ByVal sngM As Single) As Object
    If sngM = 7.5 Then getMSF = 1 : Exit Function
    If sngM < 5.5 Then sngM = 5.5
    If sngM > 8.5 Then sngM = 8.5
    Select Case cmbMSF.SelectedIndex
      Case 0 'Iranian hazard analysis
        getMSF = (-0.01151515462 * (sngM ^ 4)) + (0.3290909964 * (sngM ^ 3)) - _
          (3.464091827 * (sngM ^ 2)) + (15.72446317 * (sngM)) - 24.48085177
      Case 1 'Idriss (Boulanger and Idriss 2004)
        ' For example, M = 6.5 gives (7.5/6.5)^2.56, which is about 1.44, and M below 7.5 always
        ' gives a value above 1.
        getMSF = (7.5 / sngM) ^ 2.56
      Case 2 'Japanese (Iwasaki et al. 1978)
        getMSF = (0.03333243722 * (sngM ^ 5)) - (1.148453466 * (sngM ^ 4)) + _
          (15.68213841 * (sngM ^ 3)) - (105.8995457 * (sngM ^ 2)) + _
          (352.1848321 * (sngM)) - 456.6617427
      Case 3 'Kishida (Kishida 1969)
        getMSF = (-0.0666666666 * (sngM ^ 3)) + (1.6 * (sngM ^ 2)) - _
          (13.18333333 * (sngM)) + 38
      Case 4 'Ohsaki (Ohsaki and Iwasaki 1973)
        ' Ohsaki and Seed are capped at 8 after the general clamp, so M = 8.4 goes to 8.5 and then
        ' to 8.
        If sngM > 8 Then sngM = 8
        getMSF = (-0.2001041593 * (sngM ^ 5)) + (6.903516442 * (sngM ^ 4)) - _
          (95.03060806 * (sngM ^ 3)) + (652.5913439 * (sngM ^ 2)) - _
          (2236.795498 * (sngM)) + 3065.148727
      Case 5 'Seed (Seed et al. 1975)
        If sngM > 8 Then sngM = 8
        getMSF = (-0.2932592877 * (sngM ^ 5)) + (9.937211663 * (sngM ^ 4)) - _
          (134.1776508 * (sngM ^ 3)) + (902.5417151 * (sngM ^ 2)) - _
          (3025.215555 * (sngM)) + 4045.563261
    End Select
  End Function

  ''' <summary>
  ''' Changing the MSF curve reruns the full calculation, so the results and DoPrint's MSF line use
  ''' the new curve.
  ''' </summary>
  Private Sub cmbMSF_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMSF.SelectedIndexChanged
    DoCalculate()
  End Sub

#End Region

End Class
