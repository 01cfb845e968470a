' Runs a liquefaction check on the test rows in dgSPT that lie at or below the groundwater level
' in txtGWL, filling one dgDetails row and several chart points per test depth and then totalling
' displacement and settlement. DoCalculate builds the MySoil layer array first, because getCRR and
' getCSR both read stresses from it through SoilStress. getCRR returns the resistance ratio and
' also sets the shared fields SPT_cor and sngK. DoCalculate reads those fields right after the
' call for the safety factor, strain and residual-strength values, so getCRR must run first for
' each depth.
Partial Public Class frmLiquefaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes to dgDetails.Rows.Count - 1, the row DoCalculate has just added, so it must be called
    ''' only after that row exists. Resistance comes from a closed-form expression (method 0), from
    ''' a polynomial in the corrected blow count (methods 1–5), or from getCRR_ByFineContent with an
    ''' overburden factor sngK (methods 6 and up).
    ''' </summary>
    Private Function getCRR(ByVal Nspt As Single, ByVal Z As Single) As Single
        Dim Dm As Single = getD50(Z)
        Dim sngCRR As Single
        Dim sngEffectiveSigma As Single = SoilStress(ConvTo_cm(Val(txtGWL.Text)), MySoil, Z * 100, True)
        Dim Crm As Single = getSPTCorrectionFactor(Z)

        SPT_cor = Nspt * Crm
        ' Methods 0–5 scale the corrected count by a further 0.833, so column 6 and SPT_cor
        ' already hold the scaled value.
        If cmbMethod.SelectedIndex <= 5 Then
            SPT_cor = SPT_cor * 0.833
        End If


        dgDetails.SetData(dgDetails.Rows.Count - 1, 3, Dm)
        dgDetails.SetData(dgDetails.Rows.Count - 1, 4, Nspt)
        dgDetails.SetData(dgDetails.Rows.Count - 1, 5, Math.Round(Crm, 2))
        dgDetails.SetData(dgDetails.Rows.Count - 1, 6, Math.Round(SPT_cor, 1))

        Nspt = SPT_cor
        ' sngK is shared state read by DoCalculate; it stays 1 unless method 6 or 7 sets it.
        sngK = 1

        If cmbMethod.SelectedIndex = 0 Then
            ' Dm of exactly 0.6 takes this first branch. Example: Nspt 20, effective stress 1.3
            ' and Dm 0.35 give 0.0882 * sqrt(20 / 2.0) + 0.255 * log10(1) ≈ 0.279.
            If Dm <= 0.6 Then
                sngCRR = 0.0882 * Math.Sqrt(Nspt / (sngEffectiveSigma + 0.7)) + 0.255 * _
                       Math.Log10(0.35 / Dm)
            ElseIf Dm >= 0.6 Then
                sngCRR = 0.0882 * Math.Sqrt(Nspt / (sngEffectiveSigma + 0.7)) - 0.05
            End If
        ElseIf cmbMethod.SelectedIndex = 1 Then
            sngCRR = 0.00000009619303493 * Nspt ^ 6 - _
                   0.000008218286939 * Nspt ^ 5 + _
                   0.0002826988176 * Nspt ^ 4 - _
                   0.004984351311 * Nspt ^ 3 + _
                   0.04759895118 * Nspt ^ 2 - _
                   0.2161392891 * Nspt + 0.4378914058
        ElseIf cmbMethod.SelectedIndex = 2 Then 'B&P
            sngCRR = 0.000002507977382 * Nspt ^ 4 - _
                   0.0001398707579 * Nspt ^ 3 + _
                   0.003271542546 * Nspt ^ 2 - _
                   0.01976976001 * Nspt + 0.1829599321
        ElseIf cmbMethod.SelectedIndex = 3 Then 'Robert-Abrahamson
            sngCRR = 0.00000002463202262 * Nspt ^ 6 - _
                   0.000001608804766 * Nspt ^ 5 + _
                   0.00003875002332 * Nspt ^ 4 - _
                   0.0004189434883 * Nspt ^ 3 + _
                   0.00227919749 * Nspt ^ 2 + _
                   0.001891501386 * Nspt + 0.1111806644
        ElseIf cmbMethod.SelectedIndex = 4 Then 'Youd et al (2001)
            sngCRR = 0.0000002792987455 * Nspt ^ 5 - _
                   0.00001622501162 * Nspt ^ 4 + _
                   0.0003384352106 * Nspt ^ 3 - _
                   0.002604726029 * Nspt ^ 2 + _
                   0.008420603458 * Nspt + 0.1999123982
        ElseIf cmbMethod.SelectedIndex = 5 Then 'Seed and Idriss (2003)
            sngCRR = 0.00000004124187273 * Nspt ^ 5 - _
                   0.000003225232773 * Nspt ^ 4 + _
                   0.00008392175229 * Nspt ^ 3 - _
                   0.000562495648 * Nspt ^ 2 + _
                   0.006994559463 * Nspt + 0.1304873048

        ElseIf cmbMethod.SelectedIndex >= 6 Then
            sngCRR = getCRR_ByFineContent(Z, Nspt)
            If cmbMethod.SelectedIndex = 6 Then
                ' The polynomial in effective stress is replaced by a flat 0.59 above 10. At zero
                ' stress it gives about 1.22, which the cap below lowers to 1.
                sngK = 1.220666667 - 0.2813678322 * sngEffectiveSigma + 0.07152680653 * sngEffectiveSigma ^ 2 - _
                       0.01128671329 * sngEffectiveSigma ^ 3 + 0.0009393939394 * sngEffectiveSigma ^ 4 - _
                       0.00003076923077 * sngEffectiveSigma ^ 5
                If sngEffectiveSigma > 10 Then sngK = 0.59

            ElseIf cmbMethod.SelectedIndex = 7 Then
                ' Example: effective stress 2 and N 16 give an exponent of 0.07372 * 4 ≈ 0.295, so
                ' K = 1 / 2^0.295 ≈ 0.815. Any stress below 1 yields K above 1, which is then
                ' capped.
                sngK = 1 / sngEffectiveSigma ^ (0.07372 * Math.Sqrt(Nspt))
            End If
            If sngK > 1 Then sngK = 1
        End If
        dgDetails.SetData(dgDetails.Rows.Count - 1, 7, Math.Round(sngK, 2))
        ' The grid shows "NA" for raw values above 0.7, but the value is still clamped to 0.05–0.7
        ' for the return. For example, 0.82 shows "NA" and returns 0.7, while 0.02 shows 0.02 and
        ' returns 0.05.
        dgDetails.SetData(dgDetails.Rows.Count - 1, 8, IIf(sngCRR > 0.7, "NA", Math.Round(sngCRR, 2)))
        sngCRR = Math.Min(sngCRR, 0.7)
        sngCRR = Math.Max(sngCRR, 0.05)
        getCRR = sngCRR
    End Function
    ''' <summary>
    ''' Cyclic stress ratio: 0.65 * PGA * (total / effective stress) * rd. Depth Z is passed in the
    ''' same units as getCRR and turned into the SoilStress depth by * 100.
    ''' </summary>
    Private Function getCSR(ByVal Z As Single) As Single
        Dim sngSigma As Single = SoilStress(ConvTo_cm(Val(txtGWL.Text)), MySoil, Z * 100, False)
        Dim sngSigmaEff As Single = SoilStress(ConvTo_cm(Val(txtGWL.Text)), MySoil, Z * 100, True)
        Dim RD As Single
        ' Method Idriss (1999)
        If Z <= 9.15 Then
            ' rd falls linearly with depth in three bands and is fixed at 0.5 beyond 30. For
            ' example, Z 5 gives 0.962, Z 20 gives 0.640 and Z 25 gives 0.544.
            RD = 1 - 7.65 * 10 ^ -3 * Z
        ElseIf Z <= 23 Then
            RD = 1.174 - 2.67 * 10 ^ -2 * Z
        ElseIf Z <= 30 Then
            RD = 0.744 - 8 * 10 ^ -3 * Z
        Else : RD = 0.5
        End If

        ' Example: PGA 0.3, total stress 1.0, effective stress 0.6 and Z 5 give 0.65 * 0.3 * 1.667
        ' * 0.962 ≈ 0.313.
        getCSR = 0.65 * Val(txtPGA.Text) * sngSigma / sngSigmaEff * RD
    End Function

    ''' <summary>
    ''' Drives the whole run: it exits while blnLoading is set or ValidateData fails, then fills
    ''' MySoil and loops over the test rows. Values that accumulate with depth (sngLD,
    ''' sngVertStrain, sngPrevZ) persist across the loop, so rows are assumed to be in increasing
    ''' depth order.
    ''' </summary>
    Public Sub DoCalculate()
        If blnLoading Then Exit Sub
        If Not ValidateData() Then Exit Sub
        Dim j As Integer
        Dim sngZ, sngGammaMax, sngSRMinus75, sngSRMinus100 As Single
        Dim sngPrevZ, sngLD, sngVertStrain, sngTanPhi As Single
        Dim sngCRR, sngCSR, sngMsf, sngSF, sngEffectiveSigma As Single
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ClearCharts()
        MakeupDetailsGrid()

        ' The upper bound is Rows.Count - 2, matching the loop below, which fills indices 1 to
        ' Rows.Count - 2. Index 0 and any rows without a Density value keep default values.
        Dim SS((dgSoilLayers.Rows.Count - 2)) As Soil
        Dim sngSPT As Single
        ' The magnitude range check only warns; the calculation continues. The allowed upper bound
        ' is 8.5 for MSF choices below index 4 and 8 for the others.
        If cmbMSF.SelectedIndex < 4 Then
            If Val(txtM.Text) < 5.5 Or Val(txtM.Text) > 8.5 Then MsgBox(cmbMSF.Text + " is recommended to be used for 5.5>= M>= 8.5 ", MsgBoxStyle.Exclamation)
        Else
            If Val(txtM.Text) < 5.5 Or Val(txtM.Text) > 8 Then MsgBox(cmbMSF.Text + " is recommended to be used for 8>= M>= 5.5 ", MsgBoxStyle.Exclamation)
        End If
        MySoil = SS

        For j = 1 To dgSoilLayers.Rows.Count - 2
            If dgSoilLayers.GetData(j, "Density") IsNot Nothing Then
                MySoil(j).Z1 = ConvTo_cm(CSng(dgSoilLayers.GetData(j, "Z1")))
                MySoil(j).Z2 = ConvTo_cm(CSng(dgSoilLayers.GetData(j, "Z2")))
                MySoil(j).Density = ConvTo_kgcm3(CSng(dgSoilLayers.GetData(j, "Density")))
            End If
        Next
        Try
            Dim detailRow As Integer
            For j = 1 To dgSPT.Rows.Count - 2
                ' The "N(Field)" column, converted to cm and divided by 100, serves as depth Z
                ' here and as the Y value of every chart point.
                sngZ = ConvTo_cm(CSng(dgSPT.GetData(j, "N(Field)"))) / 100
                ' Rows above the groundwater level are skipped entirely, so detailRow counts only
                ' the rows that are included.
                If sngZ >= ConvTo_cm(Val(txtGWL.Text)) / 100 Then
                    detailRow += 1
                    sngSPT = Math.Round(dgSPT.GetData(j, "Unit"), 1)
                    sngEffectiveSigma = SoilStress(ConvTo_cm(Val(txtGWL.Text)), MySoil, sngZ * 100, True)
                    ' Adding the row before getCRR runs makes it the last row, where getCRR writes
                    ' columns 3–8.
                    dgDetails.Rows.Count += 1
                    dgDetails.SetData(detailRow, 0, Math.Round(dgSPT.GetData(j, "N(Field)"), 2))
                    dgDetails.SetData(detailRow, 1, Math.Round(ConvKgcm2_To(SoilStress(ConvTo_cm(Val(txtGWL.Text)), MySoil, sngZ * 100, False)), 2))
                    dgDetails.SetData(detailRow, 2, Math.Round(ConvKgcm2_To(sngEffectiveSigma), 2))
                    If optSPT.Checked Then
                        sngCRR = getCRR(sngSPT, sngZ)
                    ElseIf optVs.Checked Then
                        sngCRR = getCRR_Vs(getFC(sngZ), sngSPT, sngZ)
                    ElseIf optBPT.Checked Then
                        sngCRR = getCRR(getEquivalentSPT(sngSPT), sngZ)
                    End If
                    sngCSR = getCSR(sngZ)
                    sngMsf = getMSF(Val(txtM.Text))
                    ' Example: CRR 0.25, CSR 0.313, MSF 1 and K 1 give SF ≈ 0.80.
                    sngSF = sngCRR / sngCSR * sngMsf * sngK
                    dgDetails.SetData(detailRow, 9, Math.Round(sngCSR, 3))
                    dgDetails.SetData(detailRow, 10, Math.Round(sngSF, 2))

                    'Charts

                    C1ChartSPT.ChartGroups(0).ChartData(0).X.Add(sngSPT)
                    C1ChartSPT.ChartGroups(0).ChartData(0).Y.Add(dgSPT.GetData(j, "N(Field)"))
                    C1ChartSPT.ChartGroups(0).ChartData(1).Y.Add(dgSPT.GetData(j, "N(Field)"))
                    If optBPT.Checked Then
                        C1ChartSPT.ChartArea.AxisX.Text = "Equivalent B.P."
                        C1ChartSPT.ChartGroups(0).ChartData(0).Label = "Field B.P."
                        C1ChartSPT.ChartGroups(0).ChartData(1).Label = "C.B.P."
                        ' The corrected series plots SPT_cor as set by getCRR for this row.
                        C1ChartSPT.ChartGroups(0).ChartData(1).X.Add(Math.Round(SPT_cor, 1))
                    ElseIf optSPT.Checked Then
                        C1ChartSPT.ChartArea.AxisX.Text = "B.P. ,(Schmertmann Method)"
                        C1ChartSPT.ChartGroups(0).ChartData(0).Label = "Field S.P.T"
                        C1ChartSPT.ChartGroups(0).ChartData(1).Label = "C.S.P.T"
                        C1ChartSPT.ChartGroups(0).ChartData(1).X.Add(Math.Round(SPT_cor, 1))
                    ElseIf optVs.Checked Then
                        C1ChartSPT.ChartArea.AxisX.Text = "Vs, " & getUnitStr_Length() & "/s)"
                        C1ChartSPT.ChartGroups(0).ChartData(0).Label = "Field S.P.T"
                        C1ChartSPT.ChartGroups(0).ChartData(1).Label = "C.S.P.T"
                        C1ChartSPT.ChartGroups(0).ChartData(1).X.Add(Math.Round(Vs_cor, 1))
                    End If

                    C1ChartLR.ChartGroups(0).ChartData(0).X.Add(Math.Round(sngCSR, 4))
                    C1ChartLR.ChartGroups(0).ChartData(0).Y.Add(dgSPT.GetData(j, "N(Field)"))
                    C1ChartLR.ChartGroups(0).ChartData(1).X.Add(Math.Round(sngCRR, 4))
                    C1ChartLR.ChartGroups(0).ChartData(1).Y.Add(dgSPT.GetData(j, "N(Field)"))
                    c1ChartSF.ChartGroups(0).ChartData(0).X.Add(Math.Round(sngSF, 2))
                    c1ChartSF.ChartGroups(0).ChartData(0).Y.Add(dgSPT.GetData(j, "N(Field)"))
                    c1ChartSF.ChartGroups(0).ChartData(1).X.Add(Val(txtMinSF.Text))
                    c1ChartSF.ChartGroups(0).ChartData(1).Y.Add(dgSPT.GetData(j, "N(Field)"))
                    ' 14 * sqrt(min(SPT_cor, 42)) is passed as the density argument. For example,
                    ' SPT_cor 16 gives 56, and any value of 42 or more gives about 90.7.
                    sngGammaMax = getShearStrainMax(14 * Math.Sqrt(Math.Min(SPT_cor, 42)), sngSF)
                    C1ChartLD.ChartGroups(0).ChartData(0).X.Add(Math.Round(sngGammaMax, 2))
                    C1ChartLD.ChartGroups(0).ChartData(0).Y.Add(dgSPT.GetData(j, "N(Field)"))
                    ' Each row contributes strain times the thickness back to the previous
                    ' included depth. The first included row uses sngPrevZ = 0, so its thickness
                    ' runs from the surface.
                    sngLD += sngGammaMax * (sngZ - sngPrevZ)
                    ' Settlement accumulates only for layers below the minimum SF with fines under
                    ' 50. The percentage from getVertStrain is divided by 100 before being
                    ' multiplied by the thickness.
                    If sngSF < Val(txtMinSF.Text) And getFC(sngZ) < 50 Then _
                        sngVertStrain += getVertStrain(sngGammaMax, 14 * Math.Sqrt(Math.Min(SPT_cor, 42))) / 100 * (sngZ - sngPrevZ)

                    sngTanPhi = Math.Tan(Math.PI * 35 / 180)
                    ' Two residual-strength ratios, each capped at tan 35° ≈ 0.700 and scaled by
                    ' effective stress. Example: SPT_cor 16 gives e^-2 ≈ 0.135 for the second
                    ' ratio and 0.135 * (1 + e^0.067) ≈ 0.280 for the first.
                    sngSRMinus75 = Math.Exp(SPT_cor / 16 + ((SPT_cor - 16) / 21.2) ^ 3 - 3) * (1 + _
                    Math.Exp(SPT_cor / 2.4 - 6.6))
                    sngSRMinus100 = Math.Exp(SPT_cor / 16 + ((SPT_cor - 16) / 21.2) ^ 3 - 3)

                    sngSRMinus75 = Math.Min(sngSRMinus75, sngTanPhi) * sngEffectiveSigma
                    sngSRMinus100 = Math.Min(sngSRMinus100, sngTanPhi) * sngEffectiveSigma

                    C1ChartSr.ChartGroups(0).ChartData(0).X.Add(Math.Round(ConvKgcm2_To(sngSRMinus75), 2))
                    C1ChartSr.ChartGroups(0).ChartData(0).Y.Add(dgSPT.GetData(j, "N(Field)"))
                    C1ChartSr.ChartGroups(0).ChartData(1).X.Add(Math.Round(ConvKgcm2_To(sngSRMinus100), 2))
                    C1ChartSr.ChartGroups(0).ChartData(1).Y.Add(dgSPT.GetData(j, "N(Field)"))

                    dgDetails.SetData(detailRow, 11, Math.Round(sngGammaMax, 2))
                    dgDetails.SetData(detailRow, 12, Math.Round(sngLD, 2))
                    dgDetails.SetData(detailRow, 13, Math.Round(sngVertStrain, 2))
                    dgDetails.SetData(detailRow, 14, Math.Round(sngSRMinus100, 2))
                    dgDetails.SetData(detailRow, 15, Math.Round(sngSRMinus75, 2))

                    sngPrevZ = sngZ
                End If
            Next
            lblLDI.Text = CStr(Math.Round(ConvCm_To(sngLD), 2)) + " " & getUnitStr_Length()
            ' sngVertStrain is in the units of Z, which is cm / 100, so multiplying by 100 returns
            ' centimetres for ConvCm_To.
            lblVertS.Text = lblVertS.Tag & Math.Round(ConvCm_To(sngVertStrain * 100), 2) & " " & getUnitStr_Length()
            Dim sngDisp As Single = Val(txtDispParam.Text)
            ' The range checks only inform. With the slope option, the displacement is (ratio +
            ' 0.2) * LD, so a ratio of 1 gives 1.2 * LD. Otherwise it is 6 * L^-0.8 * LD, so L =
            ' 10 gives about 0.95 * LD.
            If optSlope.Checked Then
                If sngDisp < 0.2 Or sngDisp > 3.5 Then MsgBox("Displacement reduction equation is suggested to be used for slope ratio (1H:V) from 0.2 to 3.5 ", MsgBoxStyle.Information)
                sngDisp = ConvCm_To((sngDisp + 0.2) * sngLD)
            Else
                If sngDisp < 4 Or sngDisp > 40 Then MsgBox("Displacement reduction equation is suggested to be used for vertical strain from 4 to 40 cm ", MsgBoxStyle.Information)
                sngDisp = ConvCm_To(6 * sngDisp ^ (-0.8) * sngLD)
            End If
            lblLD.Text = lblLD.Tag & Math.Round(sngDisp, 2) & " " & getUnitStr_Length()

            SetChartAppearance(C1ChartLD)
            SetChartAppearance(C1ChartLR)
            SetChartAppearance(c1ChartSF)
            SetChartAppearance(C1ChartSPT)
            SetChartAppearance(C1ChartSr)
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            ' The cursor is reset on failure as well. j is appended to the message to show the
            ' loop index reached, either in the soil-layer loop or in the test-row loop.
            Me.Cursor = System.Windows.Forms.Cursors.Default
            MsgBox(ex.Message & j)
        End Try
    End Sub


    ''' <summary>
    ''' Vertical strain is a density-dependent coefficient times the shear strain. The coefficient
    ''' falls linearly from 0.55 at Dr 40 to 0.43125 at 50, 0.3375 at 60, 0.2625 at 70, 0.2 at 80
    ''' and 0.15625 at 90. For example, Dr 45 gives 0.4906, and with gamma 4 the result is
    ''' about 1.96.
    ''' </summary>
    Private Function getVertStrain(ByVal sngGammaMax As Single, ByVal sngDr As Single) As Single
        ' Gamma is capped at 8, and Dr is clamped to 40–90 so that every value falls into exactly
        ' one band below. For example, Dr 95 becomes 90 and uses 0.15625, and Dr exactly 90 is
        ' caught by the last band's <=.
        sngGammaMax = Math.Min(8, sngGammaMax)
        sngDr = Math.Min(90, sngDr)
        sngDr = Math.Max(40, sngDr)
        Dim sngVertStrain As Single
        Dim sngCoefDr90 As Single = 0.15625
        Dim sngCoefDr80 As Single = 0.2
        Dim sngCoefDr70 As Single = 0.2625
        Dim sngCoefDr60 As Single = 0.3375
        Dim sngCoefDr50 As Single = 0.43125
        Dim sngCoefDr40 As Single = 0.55
        If sngDr >= 40 And sngDr < 50 Then
            sngVertStrain = sngCoefDr40 + (sngDr - 40) / 10 * (sngCoefDr50 - sngCoefDr40)
        ElseIf sngDr >= 50 And sngDr < 60 Then
            sngVertStrain = sngCoefDr50 + (sngDr - 50) / 10 * (sngCoefDr60 - sngCoefDr50)
        ElseIf sngDr >= 60 And sngDr < 70 Then
            sngVertStrain = sngCoefDr60 + (sngDr - 60) / 10 * (sngCoefDr70 - sngCoefDr60)
        ElseIf sngDr >= 70 And sngDr < 80 Then
            sngVertStrain = sngCoefDr70 + (sngDr - 70) / 10 * (sngCoefDr80 - sngCoefDr70)
        ElseIf sngDr >= 80 And sngDr <= 90 Then
            sngVertStrain = sngCoefDr80 + (sngDr - 80) / 10 * (sngCoefDr90 - sngCoefDr80)
        End If
        sngVertStrain = sngVertStrain * sngGammaMax
        getVertStrain = sngVertStrain
    End Function
End Class
