' Saves a liquefaction project and its two grids to the database, and works out cyclic resistance
' ratios and SPT correction factors for the analysis. DoSave validates the form and, for save-as,
' resets the project ID. It then updates the existing Liquefaction row or inserts one under the
' next free ID, and rewrites the detail and correction rows under that ID by deleting them and
' inserting them again. SqlText and SqlNumber build the literals placed in the SQL text. The
' analysis functions read the groundwater text box, MySoil, CP and blnApplySPTcorrections;
' getCRR_Vs also writes the shared Vs_cor field and getSPTCorrectionFactor appends to strNotes.
Partial Public Class frmLiquefaction
    Inherits System.Windows.Forms.Form

#Region " SAVE DATA "
    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted SQL literal, e.g. it's becomes
    ''' it''s.
    ''' </summary>
    Private Function SqlText(ByVal strValue As String) As String
        Return Replace(strValue, "'", "''")
    End Function

    ''' <summary>
    ''' An empty cell (Nothing or DBNull) becomes the keyword NULL. Other values go through CDbl and
    ''' the invariant culture, so 1.5 is written as 1.5 and not 1,5 under a comma locale. Text that
    ''' CDbl cannot convert throws, and DoSave's Catch reports that error.
    ''' </summary>
    Private Function SqlNumber(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return "NULL"
        Return CDbl(value).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Returns False when validation fails or any database step throws, and True once every
    ''' statement has run. Setting ProjectID to -1 for save-as makes the lookup below miss unless a
    ''' row with ID -1 exists, so the insert branch takes a new ID.
    ''' </summary>
    Public Function DoSave(Optional ByVal blnSaveAs As Boolean = False) As Boolean
        If Not (ValidateData()) Then Return False
        Cursor = Cursors.WaitCursor
        If blnSaveAs = True Then
            Me.ProjectID = -1
            MsgBox(getResourceString(rsSaveAs), MsgBoxStyle.Exclamation)
            DoEditJobInfo()
        End If
        Try
            Dim sSQL As String
            ' Whether a row already has this ID decides between UPDATE and INSERT. The reader is
            ' closed in both branches before any other command runs.
            Dim DS As OleDb.OleDbDataReader = DB_GetRecords("SELECT * FROM Liquefaction WHERE ProjectID=" & Me.ProjectID)
            If DS.Read Then
                DS.Close()
                ' Val reads only the leading number of the text, so "2.5m" gives 2.5 and "abc"
                ' gives 0. inpType stores 0 for SPT, 1 for Vs and 2 for the third option;
                ' FreeFaceStat stores 0 when the free-face option is checked and 1 otherwise.
                sSQL = "UPDATE Liquefaction " & _
                        "SET ProjectTitle='" & SqlText(thisProject.JobTitle) & _
                        "',Client='" & SqlText(thisProject.Client) & _
                        "',Address='" & SqlText(thisProject.Address) & _
                        "',JobCode='" & SqlText(thisProject.JobCode) & _
                        "',CheckedBy='" & SqlText(thisProject.CheckedBy) & _
                        "',CalculatedBy='" & SqlText(thisProject.CalculatedBy) & _
                        "',Remarks='" & SqlText(thisProject.Remarks) & _
                        "',GWL=" & SqlNumber(Val(txtGWL.Text)) & _
                        ",PGA=" & SqlNumber(Val(txtPGA.Text)) & _
                        ",MinSF=" & SqlNumber(Val(txtMinSF.Text)) & _
                        ",Method=" & cmbMethod.SelectedIndex & _
                        ",M=" & SqlNumber(Val(txtM.Text)) & _
                        ",MSF_cor=" & cmbMSF.SelectedIndex & _
                        ",inpType=" & IIf(optSPT.Checked, 0, IIf(optVs.Checked, 1, 2)) & _
                        ",FreeFaceStat=" & IIf(optFreeFace.Checked, 0, 1) & _
                        ",DispParam=" & SqlNumber(Val(txtDispParam.Text))
                sSQL = sSQL & " WHERE ProjectID=" & Me.ProjectID
            Else
                DS.Close()
                Peysanj4_CNN.Close()
                ' The new ID is one more than the current largest, e.g. a maximum of 12 gives 13.
                Me.ProjectID = CLng(DB_GetScalar("SELECT Max(ProjectID)+1 from Liquefaction"))
                ' The value list follows the column list in the same order, from ProjectID through
                ' DispParam.
                sSQL = "INSERT INTO Liquefaction (ProjectID,ProjectTitle,Client,Address,JobCode," & _
                            "CheckedBy,CalculatedBy,Remarks,GWL," & _
                            "PGA,MinSF,Method,M," & _
                            "MSF_cor,inpType,FreeFaceStat,DispParam" & _
                            ") VALUES (" & Me.ProjectID & ",'" & _
                            SqlText(thisProject.JobTitle) & "','" & _
                            SqlText(thisProject.Client) & "','" & _
                            SqlText(thisProject.Address) & "','" & _
                            SqlText(thisProject.JobCode) & "','" & _
                            SqlText(thisProject.CheckedBy) & "','" & _
                            SqlText(thisProject.CalculatedBy) & "','" & _
                            SqlText(thisProject.Remarks) & "','" & _
                            SqlText(txtGWL.Text) & "'," & _
                            SqlNumber(Val(txtPGA.Text)) & "," & _
                            SqlNumber(Val(txtMinSF.Text)) & "," & _
                            cmbMethod.SelectedIndex & "," & _
                            SqlNumber(Val(txtM.Text)) & "," & _
                            cmbMSF.SelectedIndex & "," & _
                            IIf(optSPT.Checked, 0, IIf(optVs.Checked, 1, 2)) & "," & _
                            IIf(optFreeFace.Checked, 0, 1) & "," & _
                            SqlNumber(Val(txtDispParam.Text)) & ")"
            End If
            ' The header is written first, so ProjectID already holds its final value when the
            ' child tables are rewritten under it.
            DB_ExecuteCommand(sSQL)
            ' The details are written under the saved record's ID, so save-as writes them to the
            ' new project and leaves the old one as it was.
            DB_ExecuteCommand("DELETE FROM LiquefactionDetails WHERE ProjectID=" & Me.ProjectID)
            ' Row 0 and the last grid row are never saved. A row is written only when the "to"
            ' and gama columns both hold data.
            For l As Int32 = 1 To dgSoilLayers.Rows.Count - 2
                If dgSoilLayers.GetData(l, enmSoilLayers.to) IsNot Nothing And dgSoilLayers.GetData(l, enmSoilLayers.gama) IsNot Nothing Then
                    strDetail = "INSERT INTO LiquefactionDetails (ProjectID,ID1,ID2,detailCode,Z,N_60) VALUES ("
                    ' Columns map as ID1=d50, ID2=fc, detailCode=7, Z=gama, N_60=3; empty cells
                    ' become NULL.
                    strDetail &= Me.ProjectID & "," & SqlNumber(dgSoilLayers.GetData(l, enmSoilLayers.d50)) & "," & SqlNumber(dgSoilLayers.GetData(l, enmSoilLayers.fc)) & "," & SqlNumber(dgSoilLayers.GetData(l, 7)) & _
                                 "," & SqlNumber(dgSoilLayers.GetData(l, enmSoilLayers.gama)) & "," & SqlNumber(dgSoilLayers.GetData(l, 3)) & ")"

                    DB_ExecuteCommand(strDetail)
                End If
            Next
            ' Correction rows are replaced the same way as the details. Only grid rows 1 to
            ' Count-2 whose columns 16 and 17 both hold data are written.
            DB_ExecuteCommand("DELETE FROM LiquefactionCorr WHERE ProjectID=" & Me.ProjectID)

            For l As Int32 = 1 To dgSPT.Rows.Count - 2
                If dgSPT.GetData(l, 16) IsNot Nothing And dgSPT.GetData(l, 17) IsNot Nothing Then
                    strDetail = "INSERT INTO LiquefactionCorr (ProjectID,Z_N1_N2,Z_corr_factor) VALUES ("

                    strDetail &= Me.ProjectID & "," & SqlNumber(dgSPT.GetData(l, 16)) & "," & SqlNumber(dgSPT.GetData(l, 17)) & ")"

                    DB_ExecuteCommand(strDetail)
                End If
            Next
            Cursor = Cursors.Default
            Return True
        Catch ex As Exception
            ' The cursor is reset on the failure path as well, so a failed save does not leave the
            ' wait cursor showing.
            Cursor = Cursors.Default
            MsgBox(ex.Message)
            Return False
        End Try
    End Function
#End Region

#Region " ANALYSIS "
    ''' <summary>
    ''' Gives the cyclic resistance ratio from shear-wave velocity at depth sngZ, in metres. The
    ''' threshold velocity is set by the fines content.
    ''' </summary>
    Private Function getCRR_Vs(ByVal sngFC As Single, ByVal sngVs As Single, ByVal sngZ As Single) As Single
        ' Divides Vs by the fourth root of the effective stress at the depth, converted to
        ' centimetres. The result goes in the shared Vs_cor. For a stress of 1.6 the root is about
        ' 1.125, so a Vs of 200 gives about 178.
        Vs_cor = sngVs / SoilStress(ConvTo_cm(Val(txtGWL.Text)), MySoil, sngZ * 100, True) ^ 0.25
        Dim Vs_Threshold As Single

        ' FC 3 gives 220 and FC 20 gives 210. FC 35 is not below 35, so it gives 200.
        If sngFC < 5 Then
            Vs_Threshold = 220
        ElseIf sngFC < 35 Then
            Vs_Threshold = 210
        Else : Vs_Threshold = 200
        End If
        ' The curve rises steeply as Vs_cor nears the threshold. For FC 3 and Vs_cor 180,
        ' 0.03*1.8^2 + 0.9/40 - 0.9/220 gives about 0.116. When Vs_cor equals the threshold, the
        ' middle term divides by zero, and above the threshold that term turns negative.
        Return 0.03 * ((Vs_cor / 100) ^ 2) + 0.9 / (Vs_Threshold - Vs_cor) - 0.9 / Vs_Threshold
    End Function

    ''' <summary>
    ''' Converts a Becker count to an equivalent SPT N with linear bands that join at their edges.
    ''' 40 gives 33 from either formula, 30 gives 26 and 50 gives 39.5.
    ''' </summary>
    Private Function getEquivalentSPT(ByVal N_becker As Single) As Single
        If N_becker <= 20 Then
            Return 0.95 * N_becker
        ElseIf N_becker <= 40 Then
            Return 5 + 0.7 * N_becker
        ElseIf N_becker <= 60 Then
            Return 7 + 0.65 * N_becker
        Else : Return 10 + 0.6 * N_becker
        End If
    End Function
    ''' <summary>
    ''' Multiplies the overburden, rod length, borehole and sampler factors chosen in CP. Any
    ''' setting that matches no branch adds a factor of 1.
    ''' </summary>
    Private Function getSPTCorrectionFactor(ByVal Z As Single) As Single
        Dim sngSigma As Single, sngC_N As Single, sngC_d As Single, sngC_b As Single, sngC_s As Single
        If blnApplySPTcorrections = False Then
            ' The note is appended on every call while corrections are off, so it repeats once for
            ' each depth analysed.
            strNotes &= "SPT Corrections are not enabled." & vbCrLf
            Return 1
        End If
        ' Uses the same effective stress as getCRR_Vs, with Z converted from metres to
        ' centimetres.
        sngSigma = SoilStress(ConvTo_cm(Val(txtGWL.Text)), MySoil, Z * 100, True)
        If CP.SPT_Corr_Depth = calcMethods.L_DepthCorSPT_Method1 Then
            ' Method1 with a stress of 1 gives 1.7/1.7 = 1.0, capped at 1.7. Method2 gives 1/sqrt
            ' of the stress, capped at 2, so any stress up to 0.25 gives 2.
            sngC_N = Math.Min(1.7 / (sngSigma + 0.7), 1.7)
        ElseIf CP.SPT_Corr_Depth = calcMethods.L_DepthCorSPT_Method2 Then
            sngC_N = Math.Min(1 / Math.Sqrt(sngSigma), 2)
        Else : sngC_N = 1
        End If

        'BOREHOLE CORRECTION
        If CP.SPT_Corr_Borehole = calcMethods.L_BoreholeCorSPT_Method1 Then
            sngC_b = 1
        ElseIf CP.SPT_Corr_Borehole = calcMethods.L_BoreholeCorSPT_Method2 Then
            sngC_b = 1.05
        ElseIf CP.SPT_Corr_Borehole = calcMethods.L_BoreholeCorSPT_Method3 Then
            sngC_b = 1.15
        Else : sngC_b = 1
        End If

        'SAMPLING METHOD CORRECTION
        If CP.SPT_Corr_Sampling = calcMethods.L_SamplingCorSPT_Method1 Then
            sngC_s = 1
        ElseIf CP.SPT_Corr_Sampling = calcMethods.L_SamplingCorSPT_Method2 Then
            sngC_s = 1.2
        Else : sngC_s = 1
        End If

        'ROD LENGTH CORRECTION
        If CP.SPT_Corr_Rod = calcMethods.L_RodCorSPT_Method1 Then
            ' Method1, Method3 and Method4 use the same depth bands, e.g. Z 5 gives 0.85. Method2
            ' uses 0.75 only up to 3 m.
            If Z <= 4 Then
                sngC_d = 0.75
            ElseIf Z <= 6 Then
                sngC_d = 0.85
            ElseIf Z <= 10 Then
                sngC_d = 0.95
            Else
                sngC_d = 1
            End If
        ElseIf CP.SPT_Corr_Rod = calcMethods.L_RodCorSPT_Method2 Then
            If Z <= 3 Then
                sngC_d = 0.75
            Else : sngC_d = 1
            End If
        ElseIf CP.SPT_Corr_Rod = calcMethods.L_RodCorSPT_Method3 Or CP.SPT_Corr_Rod = calcMethods.L_RodCorSPT_Method4 Then
            If Z <= 4 Then
                sngC_d = 0.75
            ElseIf Z <= 6 Then
                sngC_d = 0.85
            ElseIf Z <= 10 Then
                sngC_d = 0.95
            Else
                sngC_d = 1
            End If
        Else : sngC_d = 1
        End If
        ' For example, C_N 1.0, C_d 0.85, C_b 1.05 and C_s 1.2 give 1.071.
        Return sngC_N * sngC_d * sngC_b * sngC_s
    End Function
    ''' <summary>
    ''' Fits three polynomial CRR curves in the corrected SPT value, one each for clean sand, CL and
    ''' ML. It then blends them by the fines content that getFC returns at this depth.
    ''' </summary>
    Private Function getCRR_ByFineContent(ByVal sngZ As Single, ByVal sngMy_SPT As Single) As Single
        Dim sngFcWeight As Single
        Dim CRR_Sand As Single, CRR_ML As Single, CRR_CL As Single
        CRR_Sand = 0.0000000001127213877 * (sngMy_SPT ^ 8) - 0.00000001034726419 * (sngMy_SPT ^ 7) + 0.0000003539755873 * (sngMy_SPT ^ 6) - 0.000005182339286 * (sngMy_SPT ^ 5) + 0.00001799513329 * (sngMy_SPT ^ 4) + 0.0002981126414 * (sngMy_SPT ^ 3) - 0.002413101239 * (sngMy_SPT ^ 2) + 0.00793491082 * sngMy_SPT + 0.04974711425
        CRR_CL = 0.05019933444560048 - 0.01919501468400216 * sngMy_SPT + 0.02490184522276391 * (sngMy_SPT ^ 2) - 0.007979548750206766 * (sngMy_SPT ^ 3) + 0.001285684903548883 * (sngMy_SPT ^ 4) - 0.0001138124400101258 * (sngMy_SPT ^ 5) + 0.000005613118735339574 * (sngMy_SPT ^ 6) - 0.0000001445929177256548 * (sngMy_SPT ^ 7) + 0.000000001517180445367598 * (sngMy_SPT ^ 8)
        CRR_ML = 0.04971448001492528 + 0.02901047284836362 * sngMy_SPT - 0.01550674529142007 * (sngMy_SPT ^ 2) + 0.005535621306049824 * (sngMy_SPT ^ 3) - 0.0009014924294787868 * (sngMy_SPT ^ 4) + 0.00007335480362717844 * (sngMy_SPT ^ 5) - 0.000002910367260472966 * (sngMy_SPT ^ 6) + 0.00000004489630982132213 * (sngMy_SPT ^ 7)
        ' FC up to 5 uses the sand curve. From 5 to 15 it moves from sand to CL, and from 15 to 35
        ' from CL to ML; above 35 it uses ML. FC 10 gives a weight of 0.5, halfway between sand
        ' and CL. At 15 both bands give exactly the CL value, so the blend has no jump there.
        If getFC(sngZ) <= 5 Then
            Return CRR_Sand
        ElseIf getFC(sngZ) <= 15 Then
            sngFcWeight = (getFC(sngZ) - 5) / 10
            Return CRR_Sand + sngFcWeight * (CRR_CL - CRR_Sand)
        ElseIf getFC(sngZ) <= 35 Then
            sngFcWeight = (getFC(sngZ) - 15) / 20
            Return CRR_CL + sngFcWeight * (CRR_ML - CRR_CL)
        Else
            Return CRR_ML
        End If
    End Function
#End Region

End Class
