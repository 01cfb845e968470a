' Shared state and engineering routines for a shallow-foundation design program: unit conversion,
' stress below a loaded footing, elastic and consolidation settlement, Hansen bearing capacity,
' plus chart, grid, help, resource-string and OleDb database helpers. Calculations work internally
' in cm, kgf, kg/cm2 and kg/cm3, and the Conv functions translate to and from the system held in
' the global Units; Units.Init must run first, or every converter returns 0. Callers fill a
' Foundation and a 1-based Soil array whose index 0 is never read, and PrepareArrays adds radian
' angles and puts the shorter side in B. RecalculateAveSoil writes the module-level AveSoil and
' sng_effH_IgnoreSeWhenConsolidation, which Settl_Elastic and Bearing_Hansen read, so it must run
' before them; Bearing reruns it over the shear-wedge depth and replaces those averages. Method
' choices come from the global CP, and each calculation returns its number while building a
' ProcessText string for reports.
Imports System.Threading
Imports System.Globalization
Imports System.IO
Imports System.Data.OleDb
Public Module mdlFuncs

	Public ReadOnlyBackcolor As Color = Color.FromArgb(255, 255, 230, 230)
	''' <summary>
	''' Shared project header: updatePublicProjectInfo and getProjectInfoFromPublic copy seven
	''' fields into and out of it, and ShowChartTool shows charts through it.
	''' </summary>
	Public myProject As New NovoTools.Project(False)

	''' <summary>
	''' Multiplier applied only to the unsaturated (above water level) part of each layer in
	''' Settl_Consol. While it stays at the field's default of 0, that part adds nothing to the
	''' total.
	''' </summary>
	Public sngAB_cons As Single
	''' <summary>
	''' Shear-wedge depth in cm. RecalculateAveSoil sets it on every call from Bearing, and
	''' Bearing_Hansen reads it for the report and as the wedge depth in the water correction.
	''' </summary>
	Private SNGinfluH_Bearing As Single
	Public c1EditChart As C1.Win.C1Chart.C1Chart
	''' <summary>
	''' Thickness-weighted soil averages over the current influence depth. Only RecalculateAveSoil
	''' writes them, so their meaning depends on whether it was last called for settlement or for
	''' bearing.
	''' </summary>
	Public AveSoil As Soil
	Public xChildForm As Object
	Public Print_TextDiagrams As String
	''' <summary>
	''' Total thickness that counted toward the Es and Mu averages; it is 0 when no layer counted.
	''' RecalculateAveSoil divides by it, and the Stein branch of Settl_Elastic runs only when it is
	''' positive.
	''' </summary>
	Public sng_effH_IgnoreSeWhenConsolidation As Single
	Public blnRockeyFilesChecked As Boolean
	Public strDetail_Allowable As String
	''' <summary>
	''' When set, Bearing_Hansen forces dc, dq and dg to 1.
	''' </summary>
	Public blnIgnore_AllDepthfacors_BearingCapacity As Boolean = False
	''' <summary>
	''' When set, FoxFactor returns 1, so the Stein settlement gets no depth reduction.
	''' </summary>
	Public blnIgnore_FoxIndex_IF As Boolean = False
	Public blnApplySPTcorrections As Boolean = True

	''' <summary>
	''' The unit enums start at 1, so a Units field still at 0 before Init matches no Case, and each
	''' converter below then returns 0.
	''' </summary>
	Public Enum U_Length As Integer
		Meter = 1 : Feet = 2
	End Enum
	Public Enum U_Force As Integer
		Kgf = 1 : kN = 2 : kip = 3
	End Enum
	Public Enum U_Stress As Integer
		KgCm2 = 1 : kPa = 2 : psf = 3
	End Enum
	Public Enum U_UnitWeight As Integer
		grCm3 = 1 : kNm3 = 2 : pcf = 3
	End Enum


	''' <summary>
	''' Converts a force in the user's unit to kgf. Example: 10 kN gives 10*1000/9.807 ≈ 1019.7 kgf.
	''' </summary>
	Public Function ConvTo_kgf(ByVal v As Single) As Single
		Select Case Units.Force
			Case U_Force.Kgf : Return v
			Case U_Force.kip : Return v * 453.592368444
			Case U_Force.kN : Return v * 1000 / 9.807
		End Select
	End Function

	''' <summary>
	''' Converts a user length to cm, the internal length unit. Example: 2 m gives 200 cm and 2 ft
	''' gives 60.96 cm.
	''' </summary>
	Public Function ConvTo_cm(ByVal v As Single) As Single
		Select Case Units.Length
			Case U_Length.Meter : Return v * 100
			Case U_Length.Feet : Return v * 30.48
		End Select
	End Function
	''' <summary>
	''' Inverse of ConvTo_cm, used for every length in the reports. Example: 150 cm gives 1.5 m or
	''' about 4.92 ft.
	''' </summary>
	Public Function ConvCm_To(ByVal v As Single) As Single
		Select Case Units.Length
			Case U_Length.Meter : Return v / 100
			Case U_Length.Feet : Return v / 30.48
		End Select
	End Function
	''' <summary>
	''' Converts a value given in meters, not cm, into the user's length unit. Example: 3 m gives 3
	''' in metric and about 9.84 ft in Imperial.
	''' </summary>
	Public Function ConvM_To(ByVal v As Single) As Single
		Select Case Units.Length
			Case U_Length.Meter : Return v
			Case U_Length.Feet : Return v / 0.3048
		End Select
	End Function
	''' <summary>
	''' Converts kg/cm2 to the user's stress unit. Example: 1 kg/cm2 gives 1/0.0102 ≈ 98.04 kPa, or
	''' about 2049 psf, or 2.05 ksf when _To_Ksf is set. _To_Ksf matters only in the psf case.
	''' </summary>
	Public Function ConvKgcm2_To(ByVal v As Single, Optional ByVal _To_Ksf As Boolean = False) As Single
		Select Case Units.Stress
			Case U_Stress.KgCm2 : Return v
			Case U_Stress.kPa : Return v / 0.0102
			Case U_Stress.psf : If _To_Ksf Then
					Return v / 0.000488 / 1000.0
				Else
					Return v / 0.000488
				End If
		End Select
	End Function
	''' <summary>
	''' Converts kg/cm3 to the user's unit-weight unit. IsKs scales the grCm3 and pcf results by
	''' 0.001, so in Metric_Asia a subgrade modulus comes back unchanged as kg/cm3. Example: 0.0018
	''' kg/cm3 gives 1.8 gr/cm3, about 17.65 kN/m3, or about 112.4 pcf. The kNm3 branch applies the
	''' same factor whether or not IsKs is set.
	''' </summary>
	Public Function ConvKgcm3_To(ByVal v As Single, Optional ByVal IsKs As Boolean = False) As Single
		Select Case Units.UnitWeight
			Case U_UnitWeight.grCm3 : Return v * 1000 * IIf(IsKs, 0.001, 1)
			Case U_UnitWeight.kNm3 : Return v * 0.009806652 * 1000000
			Case U_UnitWeight.pcf : Return v * 62428 * IIf(IsKs, 0.001, 1)
		End Select
	End Function
	''' <summary>
	''' Converts kgf to the user's force unit. Example: 1000 kgf gives about 9.81 kN or 2.20 kip.
	''' </summary>
	Public Function ConvKgf_To(ByVal v As Single) As Single
		Select Case Units.Force
			Case U_Force.Kgf : Return v
			Case U_Force.kN : Return v * 0.00980665
			Case U_Force.kip : Return v * 0.002204623
		End Select
	End Function

	''' <summary>
	''' Inverse of ConvKgcm3_To without the IsKs scaling. Example: 18 kN/m3 gives 18/9806.65 ≈
	''' 0.001836 kg/cm3, and 1.8 gr/cm3 gives 0.0018.
	''' </summary>
	Public Function ConvTo_kgcm3(ByVal v As Single) As Single
		Select Case Units.UnitWeight
			Case U_UnitWeight.grCm3 : Return v / 1000
			Case U_UnitWeight.kNm3 : Return v / 9806.65
			Case U_UnitWeight.pcf : Return v * 0.000016018
		End Select
	End Function

	''' <summary>
	''' Inverse of ConvKgcm2_To for plain psf. Example: 100 kPa gives 1.02 kg/cm2, and 2000 psf
	''' gives 0.976 kg/cm2.
	''' </summary>
	Public Function ConvTo_kgcm2(ByVal v As Single) As Single
		Select Case Units.Stress
			Case U_Stress.KgCm2 : Return v
			Case U_Stress.kPa : Return v * 0.0102
			Case U_Stress.psf : Return v * 0.000488
		End Select
	End Function

	''' <summary>
	''' Applies a four-piece linear map to a positive Ks, then converts it to the user's unit with
	''' the IsKs scaling and rounds to 2 decimals. Zero or negative input is returned unconverted
	''' and unrounded. Example: 6 gives 0.5+0.75*6 = 5, which is 5 in Metric_Asia and 312.14 in
	''' Imperial.
	''' </summary>
	Public Function ModifyKs(ByVal varKs As Single) As Single
		If varKs <= 0 Then
			ModifyKs = varKs
		Else
			' The pieces meet at their breakpoints: 4 gives 3.5 from both sides, 8 gives 6.5 and
			' 12 gives 8.75, so the map has no jumps.
			If varKs >= 0 And varKs < 4 Then ModifyKs = 0.875 * varKs
			If varKs >= 4 And varKs < 8 Then ModifyKs = 0.5 + 0.75 * varKs
			If varKs >= 8 And varKs < 12 Then ModifyKs = 2 + 0.5625 * varKs
			If varKs >= 12 Then ModifyKs = 2.75 + 0.5 * varKs
			ModifyKs = Math.Round(ConvKgcm3_To(ModifyKs, True), 2)
		End If
	End Function

	''' <summary>
	''' Both arguments are ByRef, so the caller's foundation and soil array get the radian fields
	''' and the possible swap. Soil index 0 is left untouched.
	''' </summary>
	Public Sub PrepareArrays(ByRef F As Foundation, ByRef S() As Soil)
		F.radBeta = F.Beta * Math.PI / 180
		F.radEta = F.Eta * Math.PI / 180
		Dim tmp As Single
		Dim i As Integer
		For i = 1 To UBound(S)
			S(i).radFi = S(i).Fi * Math.PI / 180
		Next
		' Puts the shorter side in B. The L/B coefficient tables in Settl_Elastic and FoxFactor
		' only have rows for L/B of at least 1.
		If F.B > F.L Then
			tmp = F.L
			F.L = F.B
			F.B = tmp
		End If
	End Sub

	Public Structure stPEYSANJ_UNITS
		Public Length As U_Length
		Public Stress As U_Stress
		Public Force As U_Force
		Public UnitWeight As U_UnitWeight
		Public CurrentUnitSystem As enUnitSystems
		Public Sub Init()
			' Reads the stored unit system from the "CP" section, then falls back to
			' "options"/"Units", then to Metric_America. A stored value outside the three systems
			' leaves all four unit fields as they were.
			CurrentUnitSystem = GetSetting(strSoftwareName, "CP", "UnitSystem", -1)
			If CurrentUnitSystem = -1 Then
				CurrentUnitSystem = GetSetting(strSoftwareName, "options", "Units", -1)
				If CurrentUnitSystem = -1 Then CurrentUnitSystem = enUnitSystems.Metric_America
			End If
			Select Case CurrentUnitSystem
				Case enUnitSystems.Metric_Asia
					Length = U_Length.Meter : Stress = U_Stress.KgCm2 : Force = U_Force.Kgf
					UnitWeight = U_UnitWeight.grCm3
				Case enUnitSystems.Metric_America
					Length = U_Length.Meter : Stress = U_Stress.kPa : Force = U_Force.kN
					UnitWeight = U_UnitWeight.kNm3
				Case enUnitSystems.Imperial
					Length = U_Length.Feet : Stress = U_Stress.psf : Force = U_Force.kip
					UnitWeight = U_UnitWeight.pcf
			End Select
		End Sub
	End Structure
	''' <summary>
	''' Global unit selection read by every Conv and getUnitStr function. Init must be called before
	''' any of them.
	''' </summary>
	Public Units As New stPEYSANJ_UNITS

	''' <summary>
	''' One soil layer. Z1 and Z2 are its top and bottom depths in cm, with Z1 &lt; Z2, and layers
	''' must be ordered by depth because SoilStress stops at the first layer starting at or below
	''' its depth. Fi is in degrees, and radFi is filled by PrepareArrays or RecalculateAveSoil.
	''' Density is in kg/cm3: Bearing_Hansen multiplies it by 1000 to report gr/cm3. When e is 0,
	''' SoilStress and Bearing_Hansen use 0.5 instead.
	''' </summary>
	Public Structure Soil
		Public Description As String
		Public Fi As Single
		Public radFi As Single
		Public C As Single
		Public Su As Single
		Public Z1 As Single
		Public Z2 As Single
		Public Es As Single
		Public Density As Single
		Public Mu As Single
		Public Cc As Single
		Public Cs As Single
		Public Pc As Single
		Public e As Single
		Public PreConsolidated As Boolean
	End Structure

	''' <summary>
	''' Footing data in cm and kg/cm2, with B &lt;= L after PrepareArrays. V, MB and ML give the
	''' load eccentricities MB/V and ML/V used by Bearing_Hansen. ErEs divides Es only in the part
	''' of the elastic settlement up to the overburden D*DensityAboveFoundation.
	''' </summary>
	Public Structure Foundation
		Public B As Single
		Public L As Single
		Public Df As Single
		Public D As Single
		Public Stress As Single
		Public IsCircle As Boolean
		Public GWL As Single
		Public MB As Single
		Public ML As Single
		Public HB As Single
		Public HL As Single
		Public V As Single
		Public Eta As Single
		Public Beta As Single
		Public radEta As Single
		Public radBeta As Single
		Public SafetyFactor As Single
		Public AllowSettl As Single
		Public influH As Single
		Public ErEs As Single
		Public Rigidity_coef As Single
		Public DensityAboveFoundation As Single
	End Structure

	''' <summary>
	''' GetConnectionString treats any value up to Access, including an unset 0, as Access.
	''' </summary>
	Public Enum enDBtype As Integer
		Access = 1 : SQL2000 = 2 : MySQL = 3
	End Enum
	''' <summary>
	''' Unlike the unit enums these start at 0, so Init uses -1 to mean that no stored setting was
	''' found.
	''' </summary>
	Public Enum enUnitSystems As Integer
		Metric_Asia = 0 : Metric_America = 1 : Imperial = 2
	End Enum
	Public DBtype As enDBtype
	Public IsTrialVersion As Boolean = True
	Public Print_int_PageRows As Integer = 52

	''' <summary>
	''' Codes are grouped by hundreds (stress 1-2, settlement 101-105, bearing 201-202, SPT
	''' 301-453). VerifyCP uses the lowest code of each group to spot an unset field.
	''' </summary>
	Public Enum calcMethods As Integer
		Dp_Uniform = 1
		Dp_2_1 = 2
		'Elastic Settlement
		S_ElasticAve = 101
		S_Rigid = 102
		S_Stein = 103
		S_Schmart = 104
		'Consolidation Settlement
		S_Consol_DAS = 105
		'Bearing
		B_Hansen = 201
		B_Terzaghi = 202

		'SPT Correction
		L_DepthCorSPT_Method1 = 301
		L_DepthCorSPT_Method2 = 302
		L_RodCorSPT_Method1 = 351
		L_RodCorSPT_Method2 = 352
		L_RodCorSPT_Method3 = 353
		L_RodCorSPT_Method4 = 354
		L_SamplingCorSPT_Method1 = 401
		L_SamplingCorSPT_Method2 = 402
		L_BoreholeCorSPT_Method1 = 451
		L_BoreholeCorSPT_Method2 = 452
		L_BoreholeCorSPT_Method3 = 453
	End Enum

	''' <summary>
	''' Global calculation options, held in CP. Every field is 0 until loaded, and VerifyCP fills in
	''' the method defaults. PercentOfTarget switches StressDepth: 1 compares the stress increase
	''' with the footing stress, and any other value compares it with the overburden stress.
	''' </summary>
	Public Structure CalcParams
		'=General=
		Public StressRatioForDeltaP As Single
		Public FoundationMinWidth As Single
		Public FoundationMaxWidth As Single
		Public FoundationStep As Single
		Public StripStressStep As Single
		Public SpreadStressStep As Single
		Public SpreadMinStress As Single
		Public SpreadMaxStress As Single
		Public PercentOfTarget As Single
		'=Stress=
		Public DeltaP_for_H As calcMethods
		Public DeltaP_for_Se As calcMethods
		Public DeltaP_for_Sc As calcMethods
		'=Settlement=
		Public Settl_Elastic As calcMethods
		Public Settl_Consol As calcMethods
		'=Bearing Capacity=
		Public Bearing_SingleLayer As calcMethods
		Public Bearing_MultiLayer As calcMethods
		Public IgnoreSeWhenConsolidation As Boolean
		Public ApplyRbForHansen As Boolean
		Public ShowWelcomeMSG As Boolean
		'SPT Correction
		Public SPT_Corr_Depth As calcMethods
		Public SPT_Corr_Rod As calcMethods
		Public SPT_Corr_Borehole As calcMethods
		Public SPT_Corr_Sampling As calcMethods
	End Structure
	Public CP As CalcParams

#Region "Soil Stresses"
	''' <summary>
	''' Vertical stress increase at depth Z (cm) below the footing, by the method given. An unknown
	''' method returns 0, and an exception is shown in a message box and also gives 0.
	''' </summary>
	Public Function DeltaP(ByVal F As Foundation, ByVal calcMethod As calcMethods, ByVal Z As Single, Optional ByRef ProcessText As String = "") As Single
		Try
			Select Case calcMethod

				Case calcMethods.Dp_Uniform
					' At Z = 0 the footing stress is returned directly, because M and n below
					' would divide by zero.
					If Z = 0 Then Return F.Stress
					' Corner-of-rectangle solution with the footing split into four quarters of
					' B/2 by L/2, hence the factor 4. Example: B = L = 200 and Z = 100 give M = n
					' = 1, I1 ≈ 1.1547 and I2 ≈ 1.0472, so DeltaP ≈ 0.70*Stress.
					Dim M As Single = F.B / 2 / Z
					Dim n As Single = F.L / 2 / Z
					Dim I1 As Single = 2 * M * n * Math.Sqrt(M ^ 2 + n ^ 2 + 1) / (M ^ 2 + n ^ 2 + (M * n) ^ 2 + 1) * (1 + 1 / (M ^ 2 + n ^ 2 + 1))
					Dim I2 As Single = Math.Atan(2 * M * n * Math.Sqrt(M ^ 2 + n ^ 2 + 1) / (M ^ 2 + n ^ 2 + 1 - (M * n) ^ 2))
					' At shallow depths M²+n²+1 is smaller than (Mn)², the Atan argument turns
					' negative, and adding π keeps the angle in (0, π).
					If I2 < 0 Then I2 = I2 + Math.PI
					DeltaP = (4 * F.Stress * (I1 + I2) / (4 * Math.PI))
					ProcessText = "i1=" & Math.Round(I1, 3) & vbNewLine & "i2=" & Math.Round(I2, 3)

				Case calcMethods.Dp_2_1
					' Spreads the load over a footing that grows by Z in each direction. Example:
					' B = L = 200 and Z = 100 give Stress*40000/90000 ≈ 0.444*Stress.
					Return F.Stress * F.B * F.L / ((F.B + Z) * (F.L + Z))

			End Select
		Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Exclamation, "DeltaP")
		End Try
	End Function

	''' <summary>
	''' Immediate settlement in cm, read from the global AveSoil. F is ByRef, so the caller's
	''' F.influH receives the influence depth. With zero stress the function returns 0 at once and
	''' leaves ProcessText untouched.
	''' </summary>
	Public Function Settl_Elastic(ByRef F As Foundation, ByVal S() As Soil, ByVal calcMethod As calcMethods, Optional ByRef ProcessText As String = "") As Single
		If F.Stress = 0 Then Exit Function
		' After the inversion M equals L/B. I1 and I2 from it are reported and are the coefficient
		' starting value, which the tables below replace.
		Dim M As Single = F.B / F.L
		M = 1 / M
		Dim I1 As Single = Math.Log((Math.Sqrt(1 + M ^ 2) + M) / (Math.Sqrt(1 + M ^ 2) - M))
		Dim I2 As Single = M * Math.Log((Math.Sqrt(1 + M ^ 2) + 1) / (Math.Sqrt(1 + M ^ 2) - 1))
		Dim n, coef, it As Single
		' Overburden at foundation level. Stress up to this value is divided by Es*ErEs, and only
		' the excess by Es alone.
		Dim GT_Stress As Single = F.D * F.DensityAboveFoundation
		Dim Rigidity_conditions As Boolean = False
		F.influH = StressDepth(F, S, CP.StressRatioForDeltaP)
		If F.ErEs > 1 Then Rigidity_conditions = True
		' ProcessText is rebuilt here as pipe-separated fields: B, L and Es in user units, then
		' the method's own fields, and finally stress and settlement.
		ProcessText = Math.Round(ConvCm_To(F.B), 2) & "|" & Math.Round(ConvCm_To(F.L), 2) & "|" & Math.Round(ConvKgcm2_To(AveSoil.Es), 2)


		Select Case calcMethod
			Case calcMethods.S_ElasticAve
				coef = (I1 + I2) / Math.PI
				' Linear segments in L/B that meet at the joints (1.15 at 1.5, 1.3 at 2, 1.83 at
				' 5, 2.25 at 10). Example: L/B = 3 gives 1.3+0.1767 = 1.4767. When L/B is below 1
				' no row matches, and coef stays (I1+I2)/π.
				If F.L / F.B >= 1 And F.L / F.B <= 1.5 Then
					coef = 0.95 + 0.4 * (F.L / F.B - 1)
				ElseIf F.L / F.B >= 1.5 And F.L / F.B <= 2 Then
					coef = 1.15 + 0.3 * (F.L / F.B - 1.5)
				ElseIf F.L / F.B >= 2 And F.L / F.B <= 5 Then
					coef = 1.3 + 0.1767 * (F.L / F.B - 2)
				ElseIf F.L / F.B >= 5 And F.L / F.B <= 10 Then
					coef = 1.83 + 0.084 * (F.L / F.B - 5)
				ElseIf F.L / F.B >= 10 Then
					coef = 2.25 + 0.016 * (F.L / F.B - 10)
				End If 'L/B
				' A circular footing uses a fixed coefficient whatever its L/B.
				If F.IsCircle Then coef = 0.88

				' Example: Stress 2, overburden 0.5 and ErEs 2 give B*0.5/(2Es) for the first part
				' plus B*1.5/Es for the rest, each times (1-Mu²)*coef.
				If F.Stress < GT_Stress Then
					Settl_Elastic = F.B * F.Stress / (AveSoil.Es * F.ErEs) * (1 - AveSoil.Mu ^ 2) * coef
				Else
					Settl_Elastic = F.B * GT_Stress / (AveSoil.Es * F.ErEs) * (1 - AveSoil.Mu ^ 2) * coef
					Settl_Elastic = Settl_Elastic + F.B * (F.Stress - GT_Stress) / AveSoil.Es * (1 - AveSoil.Mu ^ 2) * coef
				End If
				ProcessText = ProcessText & "|" & Math.Round(AveSoil.Mu, 2) & "|" & Math.Round(ConvCm_To(F.influH), 2)
				ProcessText = ProcessText & "|" & Math.Round(I1, 3) & "|" & Math.Round(I2, 3) & "|" & Math.Round((I1 + I2) / Math.PI, 3) & "|-"

			Case calcMethods.S_Rigid
				coef = (I1 + I2) / Math.PI
				' Same table shape as the average case with lower values, again continuous: 1.06
				' at 1.5, 1.2 at 2, 1.7 at 5 and 2.1 at 10.
				If F.L / F.B >= 1 And F.L / F.B <= 1.5 Then
					coef = 0.82 + 0.48 * (F.L / F.B - 1) 'N&D Rigid
				ElseIf F.L / F.B >= 1.5 And F.L / F.B <= 2 Then
					coef = 1.06 + 0.28 * (F.L / F.B - 1.5)
				ElseIf F.L / F.B >= 2 And F.L / F.B <= 5 Then
					coef = 1.2 + 0.1667 * (F.L / F.B - 2)
				ElseIf F.L / F.B >= 5 And F.L / F.B <= 10 Then
					coef = 1.7 + 0.08 * (F.L / F.B - 5)
				ElseIf F.L / F.B >= 10 Then
					coef = 2.1 + 0.01444 * (F.L / F.B - 10)
				End If 'L/B
				If F.IsCircle Then coef = 0.85

				If F.Stress < GT_Stress Then
					Settl_Elastic = F.B * F.Stress / (AveSoil.Es * F.ErEs) * (1 - AveSoil.Mu ^ 2) * coef
				Else
					Settl_Elastic = F.B * GT_Stress / (AveSoil.Es * F.ErEs) * (1 - AveSoil.Mu ^ 2) * coef
					Settl_Elastic = Settl_Elastic + F.B * (F.Stress - GT_Stress) / AveSoil.Es * (1 - AveSoil.Mu ^ 2) * coef
				End If
				ProcessText = ProcessText & "|" & Math.Round(AveSoil.Mu, 2) & "|" & Math.Round(ConvCm_To(F.influH), 2)
				ProcessText = ProcessText & "|" & Math.Round(I1, 3) & "|" & Math.Round(I2, 3) & "|" & Math.Round((I1 + I2) / Math.PI, 3) & "|-"

			' The Stein branch redoes the influence depth and keeps the original value for the
			' report, because the line below may replace it.
			Case calcMethods.S_Stein
				F.influH = StressDepth(F, S, CP.StressRatioForDeltaP)
				Dim influH_if As Single = F.influH
				' When no layer counted toward Es (counted thickness 0), nothing is computed, the
				' result stays 0 and no Stein fields are added to ProcessText.
				If sng_effH_IgnoreSeWhenConsolidation > 0 Then
					' With IgnoreSeWhenConsolidation set, the compressible thickness is only the
					' layers that counted toward Es.
					If CP.IgnoreSeWhenConsolidation Then F.influH = sng_effH_IgnoreSeWhenConsolidation

					' M = L/B and n = H/(B/2) for the corner of a B/2 by L/2 quarter footing. The
					' final factor 4 adds up the four quarters.
					M = F.L / 2 / (F.B / 2)
					n = F.influH / (F.B / 2)
					I1 = (M * Math.Log((1 + Math.Sqrt(M ^ 2 + 1)) * Math.Sqrt(M ^ 2 + n ^ 2) / (M * (1 + Math.Sqrt(M ^ 2 + n ^ 2 + 1)))) + Math.Log((M + Math.Sqrt(M ^ 2 + 1)) * Math.Sqrt(1 + n ^ 2) / (M + Math.Sqrt(M ^ 2 + n ^ 2 + 1)))) / Math.PI
					I2 = n / (2 * Math.PI) * Math.Atan(M / (n * Math.Sqrt(M ^ 2 + n ^ 2 + 1)))
					If I2 < 0 Then I2 = I2 + Math.PI

					' Combined influence factor. With Mu = 0.5 the I2 term drops out and it equals
					' I1.
					it = I1 + I2 * (1 - 2 * AveSoil.Mu) / (1 - AveSoil.Mu)

					If F.Stress < GT_Stress Then
						' FoxFactor lowers the result for embedment depth D, and it is at most 1.
						Settl_Elastic = F.Stress * (F.B / 2) * (1 - AveSoil.Mu ^ 2) / (AveSoil.Es * F.ErEs) * it * FoxFactor(F, AveSoil.Mu) * 4
					Else
						Settl_Elastic = GT_Stress * (F.B / 2) * (1 - AveSoil.Mu ^ 2) / (AveSoil.Es * F.ErEs) * it * FoxFactor(F, AveSoil.Mu) * 4
						Settl_Elastic = Settl_Elastic + (F.Stress - GT_Stress) * (F.B / 2) * (1 - AveSoil.Mu ^ 2) / AveSoil.Es * it * FoxFactor(F, AveSoil.Mu) * 4
					End If 'Stress < GT_Stress
					ProcessText = ProcessText & "|" & Math.Round(AveSoil.Mu, 2) & "|" & Math.Round(ConvCm_To(influH_if), 2)
					ProcessText = ProcessText & "|" & Math.Round(I1, 3) & "|" & Math.Round(I2, 3) & "|" & Math.Round(it, 3) & "|" & Math.Round(FoxFactor(F, AveSoil.Mu), 3)

				End If 'effH>0
		End Select
		' The settlement is in cm and is divided by 2.54 to report inches in the Imperial system.
		ProcessText = ProcessText & "|" & Math.Round(ConvKgcm2_To(F.Stress), 2) & "|" & Math.Round(Settl_Elastic / IIf(Units.CurrentUnitSystem = enUnitSystems.Imperial, 2.54, 1), 2)
	End Function

	''' <summary>
	''' Consolidation settlement in cm, summed over the layers with Cc &gt; 0 down to the influence
	''' depth. Each layer is split at the water level into an unsaturated and a saturated part.
	''' ProcessText is appended to, not reset.
	''' </summary>
	Public Function Settl_Consol(ByVal F As Foundation, ByVal S() As Soil, ByVal calcMethod As calcMethods, Optional ByRef ProcessText As String = "") As Single
		Dim DeltaP0, Q1, Q2, Q3, sigma As Single
		' The influence depth is computed before the zero-stress check, so the early exit still
		' pays for the StressDepth search.
		Dim influH As Single = StressDepth(F, S, CP.StressRatioForDeltaP)
		If F.Stress = 0 Then Exit Function

		ProcessText = ProcessText & "H=" & ConvCm_To(influH) & " " & getUnitStr_Length() & vbNewLine

		Dim t, z, dSc, s1, s2, evaluate_z1, evaluate_z2, evaluate_Up_z1, evaluate_Up_z2 As Single

		For i As Integer = 1 To UBound(S)
			dSc = 0 : s1 = 0 : s2 = 0
			If S(i).Cc > 0 Then
				t = S(i).Z1
				z = S(i).Z2
				' Clips the layer bottom at the influence depth, so only the loaded thickness
				' settles.
				If z > influH Then z = influH

				' A value of -1 means that this part of the layer does not exist.
				evaluate_z1 = -1
				evaluate_z2 = -1
				evaluate_Up_z1 = -1
				evaluate_Up_z2 = -1
				' Example: t = 100, z = 500 and GWL = 300 give an unsaturated part from 100 to 300
				' and a saturated part from 300 to 500. When z equals GWL, both this test and the
				' one at the straddling case pass; the later one wins and leaves a saturated part
				' of zero thickness that adds nothing.
				If t < F.GWL And z <= F.GWL Then
					evaluate_Up_z1 = t : evaluate_Up_z2 = z
				End If
				If t > F.GWL And z >= F.GWL Then
					evaluate_z1 = t : evaluate_z2 = z
				End If
				If t <= F.GWL And z >= F.GWL Then
					evaluate_z1 = F.GWL : evaluate_z2 = z : evaluate_Up_z1 = t : evaluate_Up_z2 = F.GWL
				End If
				' A layer that starts at or below the influence depth is skipped entirely and
				' reported as N/A.
				If t >= influH And z >= influH Then evaluate_z1 = -1 : evaluate_z2 = -1 : evaluate_Up_z1 = -1 : evaluate_Up_z2 = -1

				ProcessText = ProcessText & vbNewLine & ".:. Layer #" & i & "(" & S(i).Description & ")" & vbNewLine

				'Unsaturated part
				If Not (evaluate_Up_z1 = -1 And evaluate_Up_z2 = -1) And (Not (evaluate_Up_z1 = 0 And evaluate_Up_z2 = 0)) Then

					Q1 = DeltaP(F, CP.DeltaP_for_Sc, evaluate_Up_z1)
					Q2 = DeltaP(F, CP.DeltaP_for_Sc, (evaluate_Up_z1 + evaluate_Up_z2) / 2)
					Q3 = DeltaP(F, CP.DeltaP_for_Sc, evaluate_Up_z2)
					' Simpson's rule over top, middle and bottom gives the average stress increase
					' in the sublayer.
					DeltaP0 = (Q1 + 4 * Q2 + Q3) / 6
					' Effective overburden at mid-height plus the soil load above foundation
					' level.
					sigma = SoilStress(F.GWL, S, (evaluate_Up_z1 + evaluate_Up_z2) / 2, True) + F.DensityAboveFoundation * F.D

					' Three cases: the final stress stays below Pc (recompression with Cs only),
					' Pc lies between the start and final stress (Cs up to Pc, then Cc), or Pc is
					' not above the start stress (Cc only). Normally consolidated example: Cc 0.3,
					' e 1, 200 cm thick, sigma 1, DeltaP0 0.5 give 0.3*200/2*log10(1.5) ≈ 5.28 cm.
					If S(i).PreConsolidated Then
						'Undrained settlements
						If sigma + DeltaP0 < S(i).Pc Then : s2 = S(i).Cs * (evaluate_Up_z2 - evaluate_Up_z1) / (1 + S(i).e) * Math.Log10(1 + DeltaP0 / sigma)
						ElseIf S(i).Pc > sigma Then
							s2 = S(i).Cc * (evaluate_Up_z2 - evaluate_Up_z1) / (1 + S(i).e) * Math.Log10((sigma + DeltaP0) / S(i).Pc)
							s2 = s2 + S(i).Cs * (evaluate_Up_z2 - evaluate_Up_z1) / (1 + S(i).e) * Math.Log10(S(i).Pc / sigma)
						Else : s2 = S(i).Cc * (evaluate_Up_z2 - evaluate_Up_z1) / (1 + S(i).e) * Math.Log10(1 + DeltaP0 / sigma)
						End If
					Else
						'NOT Pre-consolidated
						s2 = S(i).Cc * (evaluate_Up_z2 - evaluate_Up_z1) / (1 + S(i).e) * Math.Log10(1 + DeltaP0 / sigma)
					End If 'IF pre consolidated
					' Only the unsaturated part is scaled by sngAB_cons.
					s2 = s2 * sngAB_cons

					ProcessText = ProcessText & "for " & Math.Round(ConvCm_To(evaluate_Up_z1), 2) & " to " & Math.Round(ConvCm_To(evaluate_Up_z2), 2) & " " & getUnitStr_Length() & vbNewLine
					ProcessText = ProcessText & "Zo=" & Math.Round(ConvCm_To((evaluate_Up_z1 + evaluate_Up_z2) / 2 + F.D), 2) & " " & getUnitStr_Length() & vbNewLine
					ProcessText = ProcessText & " , Po=" & Math.Round(ConvKgcm2_To(sigma), 2) & " " & getUnitStr_Stress() & vbNewLine
					ProcessText = ProcessText & "dP(ave)=" & Math.Round(ConvKgcm2_To(DeltaP0), 2) & " " & getUnitStr_Stress() & vbNewLine
					' Both s1 and s2 are printed after each part. In the unsaturated block s1 is
					' still the 0 set at the start of the layer.
					ProcessText = ProcessText & "Sc(sat)=" & Math.Round(s1 / IIf(Units.CurrentUnitSystem = enUnitSystems.Imperial, 2.54, 1), 2) & IIf(Units.CurrentUnitSystem = enUnitSystems.Imperial, " inch", " cm") & vbNewLine
					ProcessText = ProcessText & "Sc(un-sat)=" & Math.Round(s2 / IIf(Units.CurrentUnitSystem = enUnitSystems.Imperial, 2.54, 1), 2) & IIf(Units.CurrentUnitSystem = enUnitSystems.Imperial, " inch", " cm") & vbNewLine

				End If

				'Saturated part
				If Not (evaluate_z1 = -1 And evaluate_z2 = -1) Then
					Q1 = DeltaP(F, CP.DeltaP_for_Sc, evaluate_z1)
					Q2 = DeltaP(F, CP.DeltaP_for_Sc, (evaluate_z1 + evaluate_z2) / 2)
					Q3 = DeltaP(F, CP.DeltaP_for_Sc, evaluate_z2)
					DeltaP0 = (Q1 + 4 * Q2 + Q3) / 6
					sigma = SoilStress(F.GWL, S, (evaluate_z1 + evaluate_z2) / 2, True) + F.DensityAboveFoundation * F.D

					If S(i).PreConsolidated Then
						'Undrained settlements
						If sigma + DeltaP0 < S(i).Pc Then : s1 = S(i).Cs * (evaluate_z2 - evaluate_z1) / (1 + S(i).e) * Math.Log10(1 + DeltaP0 / sigma)
						ElseIf S(i).Pc > sigma Then
							s1 = S(i).Cc * (evaluate_z2 - evaluate_z1) / (1 + S(i).e) * Math.Log10((sigma + DeltaP0) / S(i).Pc)
							s1 = s1 + S(i).Cs * (evaluate_z2 - evaluate_z1) / (1 + S(i).e) * Math.Log10(S(i).Pc / sigma)
						Else : s1 = S(i).Cc * (evaluate_z2 - evaluate_z1) / (1 + S(i).e) * Math.Log10(1 + DeltaP0 / sigma)
						End If
					Else
						'NOT Pre-consolidated
						s1 = S(i).Cc * (evaluate_z2 - evaluate_z1) / (1 + S(i).e) * Math.Log10(1 + DeltaP0 / sigma)
					End If 'IF pre consolidated

					ProcessText = ProcessText & "for " & Math.Round(ConvCm_To(evaluate_z1), 2) & " to " & Math.Round(ConvCm_To(evaluate_z2), 2) & " " & getUnitStr_Length() & vbNewLine
					ProcessText = ProcessText & "Zo=" & Math.Round(ConvCm_To((evaluate_z1 + evaluate_z2) / 2 + F.D), 2) & " " & getUnitStr_Length() & vbNewLine
					ProcessText = ProcessText & " , Po=" & Math.Round(ConvKgcm2_To(sigma), 2) & " " & getUnitStr_Stress() & vbNewLine
					ProcessText = ProcessText & "dP(ave)=" & Math.Round(ConvKgcm2_To(DeltaP0), 2) & " " & getUnitStr_Stress() & vbNewLine
					ProcessText = ProcessText & "Sc(sat)=" & Math.Round(s1 / IIf(Units.CurrentUnitSystem = enUnitSystems.Imperial, 2.54, 1), 2) & IIf(Units.CurrentUnitSystem = enUnitSystems.Imperial, " inch", " cm") & vbNewLine
					ProcessText = ProcessText & "Sc(un-sat)=" & Math.Round(s2 / IIf(Units.CurrentUnitSystem = enUnitSystems.Imperial, 2.54, 1), 2) & IIf(Units.CurrentUnitSystem = enUnitSystems.Imperial, " inch", " cm") & vbNewLine

				End If 'IF  NOT (

				' A layer with no valid part keeps s1 = s2 = 0 from the reset at the start of the
				' loop.
				dSc = s1 + s2

				If evaluate_Up_z1 = -1 And evaluate_Up_z2 = -1 And evaluate_z1 = -1 And evaluate_z2 = -1 Then
					ProcessText = ProcessText & "N/A" & vbNewLine
				Else
					ProcessText = ProcessText & "dSc=" & Math.Round(dSc / IIf(Units.CurrentUnitSystem = enUnitSystems.Imperial, 2.54, 1), 2) & IIf(Units.CurrentUnitSystem = enUnitSystems.Imperial, " inch", " cm") & vbNewLine
				End If 'NOT evaluate
			End If 'Cc >0

			' Layers with Cc <= 0 skip the block and add their dSc of 0.
			Settl_Consol = Settl_Consol + dSc
		Next i
		ProcessText = ProcessText & "|" & Math.Round(Settl_Consol / IIf(Units.CurrentUnitSystem = enUnitSystems.Imperial, 2.54, 1), 2)
	End Function

	''' <summary>
	''' Searches downward from 0.01*B to 30*B, in fixed steps of 10 cm whatever B is, for the first
	''' depth where the stress increase falls to iRatio. The compared value is the footing stress
	''' when PercentOfTarget is 1, and the effective overburden plus D*DensityAboveFoundation
	''' otherwise. The Integer return rounds the depth to a whole cm.
	''' </summary>
	Public Function StressDepth(ByVal F As Foundation, ByVal S() As Soil, Optional ByVal iRatio As Single = 0.15) As Integer
		Try
			Dim i As Single

			' If no depth qualifies, the loop ends with i one step past 30*B, and that value is
			' returned.
			For i = 0.01 * F.B To 30 * F.B Step 10
				If CP.PercentOfTarget = 1 Then
					' With Stress 0 this ratio is not a number, so the test never passes and the
					' full range is searched.
					If DeltaP(F, CP.DeltaP_for_H, i) / F.Stress <= iRatio Then
						Exit For

					End If
				Else

					If DeltaP(F, CP.DeltaP_for_H, i) <= (SoilStress(F.GWL, S, i) + F.D * F.DensityAboveFoundation) * iRatio Then Exit For
				End If
			Next
			Return i
		Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Exclamation, "StressDepth")
		End Try
	End Function

	''' <summary>
	''' Vertical stress in kg/cm2 at depth Z, summing thickness times unit weight layer by layer.
	''' Below the water level it uses a saturated weight built from e and Gs 2.67, then subtracts
	''' the water column to give effective stress. GWL is taken as an Integer, so a fractional water
	''' depth is rounded.
	''' </summary>
	Public Function SoilStress(ByVal GWL As Integer, ByVal S() As Soil, ByVal Z As Single, Optional ByVal IsEffective As Boolean = True)
		Try
			Dim i As Integer
			Dim dH As Single

			Dim portion_emptyVoids As Single
			Dim Gs As Single
			Dim twd As Single
			For i = 1 To UBound(S)
				' Layers below Z add nothing, and a layer containing Z adds only its part above Z.
				If Z <= S(i).Z1 Then Exit For
				If Z > S(i).Z2 Then dH = S(i).Z2 - S(i).Z1 Else dH = Z - S(i).Z1
				portion_emptyVoids = IIf(S(i).e <> 0, S(i).e, 0.5)
				Gs = 2.67
				' Example: e = 0.8 gives (2.67+0.8)/1.8*0.0009807 ≈ 0.00189 kg/cm3.
				twd = (Gs + portion_emptyVoids) / (1 + portion_emptyVoids) * 0.0009807

				' Example: one layer 0-500 with density 0.0018 and e 0.8, GWL 200 and Z 300 give
				' 200*0.0018 + 100*0.00189 ≈ 0.549. Subtracting 100*0.0009807 at the end leaves
				' about 0.451 kg/cm2.
				If IsEffective And Z > GWL Then
					If GWL < S(i).Z1 Then
						SoilStress = SoilStress + dH * twd
					ElseIf GWL < S(i).Z2 Then
						SoilStress = SoilStress + (GWL - S(i).Z1) * S(i).Density
						SoilStress = SoilStress + (S(i).Z1 + dH - GWL) * twd
					Else
						SoilStress = SoilStress + dH * S(i).Density
					End If 'GWL<)>
				Else
					SoilStress = SoilStress + dH * S(i).Density
				End If 'IF I=GWL
			Next

			' Pore water pressure below the water level. It is skipped when IsEffective is False,
			' which gives total stress with Density throughout.
			If IsEffective And Z > GWL Then SoilStress = SoilStress - (Z - GWL) * 0.0009807

		Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Exclamation, "SoilStress")
		End Try
	End Function

	''' <summary>
	''' Embedment reduction factor, at most 1, built from six polynomial curves in D/B. The code
	''' interpolates linearly in mu between 0.3 and 0.5, then in L/B between 1 and 3 or between 3
	''' and 5. Outside those ranges the same straight lines are extended. An exception shows a
	''' message and returns 0.
	''' </summary>
	Public Function FoxFactor(ByVal F As Foundation, ByVal mu As Single) As Single
		Try
			If blnIgnore_FoxIndex_IF Then
				Return 1
			End If 'CUSTOM.TXT
			Dim M As Single = F.L / F.B
			Dim DB As Single = F.D / F.B
			Dim Fox1, Fox2 As Single

			' Example: L/B = 2 and mu = 0.4 take the mean of Fox_103 and Fox_105, the mean of
			' Fox_303 and Fox_305, and then average the two.
			If M >= 1 And M <= 3 Then
				Fox1 = Fox_103(DB) + (mu - 0.3) / 0.2 * (Fox_105(DB) - Fox_103(DB))
				Fox2 = Fox_303(DB) + (mu - 0.3) / 0.2 * (Fox_305(DB) - Fox_303(DB))
				FoxFactor = Fox1 + (M - 1) / 2 * (Fox2 - Fox1)
			Else
				Fox1 = Fox_303(DB) + (mu - 0.3) / 0.2 * (Fox_305(DB) - Fox_303(DB))
				Fox2 = Fox_503(DB) + (mu - 0.3) / 0.2 * (Fox_505(DB) - Fox_503(DB))
				FoxFactor = Fox1 + (M - 3) / 2 * (Fox2 - Fox1)
			End If
			' The cap keeps extrapolated values from increasing the settlement.
			If FoxFactor > 1 Then FoxFactor = 1

		Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Exclamation, "FoxFactor")
		End Try
	End Function
	''' <summary>
	''' Each curve is a fitted polynomial in D/B that is capped at 1.
	''' </summary>
	Private Function Fox_103(ByVal DB As Single) As Single
		Fox_103 = -0.0000005240760147 * DB ^ 7 + 0.000044396422 * DB ^ 6 - 0.001159130513 * DB ^ 5 + 0.01419495429 * DB ^ 4 _
			- 0.09228747373 * DB ^ 3 + 0.3263301039 * DB ^ 2 - 0.6060938286 * DB + 1.005902022
		If Fox_103 > 1 Then Fox_103 = 1
	End Function
	Private Function Fox_303(ByVal DB As Single) As Single
		Fox_303 = -0.0000001166116432 * DB ^ 7 + 0.00001042533513 * DB ^ 6 - 0.0003030319931 * DB ^ 5 + 0.004273456431 * DB ^ 4 _
			- 0.03326735241 * DB ^ 3 + 0.1489585635 * DB ^ 2 - 0.3826879424 * DB + 1.007570117
		If Fox_303 > 1 Then Fox_303 = 1
	End Function
	Private Function Fox_503(ByVal DB As Single) As Single
		Fox_503 = 0.0000008400002631 * DB ^ 6 - 0.00006794683304 * DB ^ 5 + 0.001607873388 * DB ^ 4 - 0.01736932671 * DB ^ 3 _
			+ 0.09802002227 * DB ^ 2 - 0.3049180395 * DB + 1.004730166
		If Fox_503 > 1 Then Fox_503 = 1
	End Function
	Private Function Fox_105(ByVal DB As Single) As Single
		Fox_105 = -0.00000006545086102 * DB ^ 7 + 0.000006714810537 * DB ^ 6 - 0.0002396421089 * DB ^ 5 + 0.004023791077 * DB ^ 4 _
			- 0.03562103217 * DB ^ 3 + 0.1711134986 * DB ^ 2 - 0.4325843848 * DB + 1.026082546
		If Fox_105 > 1 Then Fox_105 = 1
	End Function
	Private Function Fox_305(ByVal DB As Single) As Single
		Fox_305 = 0.0000002334422362 * DB ^ 7 - 0.0000183308257 * DB ^ 6 + 0.0003991907288 * DB ^ 5 - 0.00354124466 * DB ^ 4 _
			+ 0.01107581146 * DB ^ 3 + 0.02168131992 * DB ^ 2 - 0.2218292132 * DB + 1.013013044
		If Fox_305 > 1 Then Fox_305 = 1
	End Function
	Private Function Fox_505(ByVal DB As Single) As Single
		Fox_505 = -0.00000002854842436 * DB ^ 6 + 0.0000001303621957 * DB ^ 5 + 0.0001191194363 * DB ^ 4 - 0.003377535379 * DB ^ 3 _
			+ 0.03688466332 * DB ^ 2 - 0.1937612027 * DB + 1.01587898
		If Fox_505 > 1 Then Fox_505 = 1
	End Function

	''' <summary>
	''' Recomputes the global AveSoil over the influence depth. The caller's foundation is unchanged
	''' (ByVal), but each element's radFi is written into the caller's array. With CalledFromBearing
	''' the depth is the shear-wedge depth instead of the stress-based depth.
	''' </summary>
	Public Sub RecalculateAveSoil(ByVal MyF As Foundation, ByVal MyS() As Soil, Optional ByVal CalledFromBearing As Boolean = False)
		Dim influH As Single
		' In the overburden mode a zero stress would make StressDepth stop at its first step, so a
		' nominal stress of 10 is used for the search.
		If CP.PercentOfTarget = 0 Then MyF.Stress = 10
		influH = StressDepth(MyF, MyS, CP.StressRatioForDeltaP)
		AveSoil.C = 0 : AveSoil.radFi = 0 : AveSoil.Fi = 0 : AveSoil.Es = 0
		AveSoil.e = 0 : AveSoil.Density = 0 : AveSoil.Mu = 0
		AveSoil.Su = 0

		Dim SUM, S1, S2, alfa As Single
		Dim i As Integer
		If CalledFromBearing Then
			For i = 1 To UBound(MyS)
				' The wedge angle is 45° + Fi/2, and each layer's thickness adds
				' thickness/tan(alfa) of horizontal spread.
				alfa = MyS(i).Fi * Math.PI / 180 / 2 + Math.PI / 4
				' Layers with Fi = 0 add no horizontal spread.
				If MyS(i).Fi <> 0 Then SUM = SUM + (MyS(i).Z2 - MyS(i).Z1) / Math.Tan(alfa)
				If SUM >= MyF.B / 2 And alfa <> 0 Then
					' Backs up in the layer where the spread reaches B/2. Example: one layer
					' 0-1000 with Fi 30 and B 200: alfa = 60° and SUM ≈ 577, so influH =
					' 1000-(477)*1.732 ≈ 173, which is 0.5*B*tan(60°).
					influH = MyS(i).Z2 - (SUM - MyF.B / 2) * Math.Tan(alfa)
					SNGinfluH_Bearing = influH
					Exit For
				End If
			Next i
			' If the spread never reaches B/2, the wedge depth falls back to B.
			If SUM < MyF.B / 2 Or SNGinfluH_Bearing = 0 Then
				influH = MyF.B : SNGinfluH_Bearing = influH
			End If
		End If 'CalledFromBearing
		sng_effH_IgnoreSeWhenConsolidation = 0
		For i = 1 To UBound(MyS)
			S1 = MyS(i).Z1 : S2 = MyS(i).Z2
			' Clipping at the influence depth gives zero weight to layers below it and partial
			' weight to the layer that crosses it.
			If S1 > influH Then S1 = influH
			If S2 > influH Then S2 = influH
			MyS(i).radFi = MyS(i).Fi * Math.PI / 180

			AveSoil.C = AveSoil.C + MyS(i).C * (S2 - S1)
			AveSoil.e = AveSoil.e + MyS(i).e * (S2 - S1)
			AveSoil.radFi = AveSoil.radFi + Math.Tan(MyS(i).radFi) * (S2 - S1)
			' With IgnoreSeWhenConsolidation set, compressible layers (Cc > 0) get weight 0 in the
			' Es and Mu averages and in the counted thickness.
			Dim coef As Single = IIf(CP.IgnoreSeWhenConsolidation, IIf(MyS(i).Cc > 0, 0, 1), 1)
			AveSoil.Es = AveSoil.Es + MyS(i).Es * (S2 - S1) * coef
			AveSoil.Mu = AveSoil.Mu + MyS(i).Mu * (S2 - S1) * coef
			sng_effH_IgnoreSeWhenConsolidation = sng_effH_IgnoreSeWhenConsolidation + (S2 - S1) * coef

			AveSoil.Density = AveSoil.Density + MyS(i).Density * (S2 - S1)
			AveSoil.Su = AveSoil.Su + MyS(i).Su * (S2 - S1)
		Next
		' These divide by the full influence depth, assuming the layers cover it from 0.
		AveSoil.C = AveSoil.C / influH
		AveSoil.e = AveSoil.e / influH
		' Friction is averaged through tan(Fi). Example: 100 cm at 30° and 100 cm at 0° over 200
		' cm give atan(0.289) ≈ 16.1°.
		AveSoil.radFi = Math.Atan(AveSoil.radFi / influH)
		AveSoil.Fi = AveSoil.radFi * 180 / Math.PI
		' Es and Mu are divided by the counted thickness, not by influH, so skipped layers do not
		' dilute them.
		AveSoil.Es = AveSoil.Es / sng_effH_IgnoreSeWhenConsolidation
		AveSoil.Mu = AveSoil.Mu / sng_effH_IgnoreSeWhenConsolidation

		AveSoil.Density = AveSoil.Density / influH
		AveSoil.Su = AveSoil.Su / influH
	End Sub

#End Region

#Region "Allowable Bearing"
	''' <summary>
	''' Chooses the bearing method. The Terzaghi path only shows a message and returns 0.
	''' </summary>
	Public Function Bearing(ByVal F As Foundation, ByVal S() As Soil, ByVal calcMethod As calcMethods, Optional ByRef ProcessText As String = "") As Single
		Select Case calcMethod
			Case calcMethods.B_Hansen
				' Replaces AveSoil with wedge-depth averages. Any later settlement call must rerun
				' RecalculateAveSoil to get stress-depth averages back.
				RecalculateAveSoil(F, S, True)
				Return Bearing_Hansen(F, S, ProcessText)

			Case calcMethods.B_Terzaghi
				Return Bearing_Terzaghi(F, S, ProcessText)
		End Select
	End Function

	''' <summary>
	''' Ultimate bearing pressure in kg/cm2 by Hansen's form. Every factor uses the global AveSoil,
	''' and phi = 0 switches to an additive undrained formula. ProcessText ends as a pipe-separated
	''' list of the inputs and factors in user units.
	''' </summary>
	Private Function Bearing_Hansen(ByVal F As Foundation, ByVal S() As Soil, Optional ByRef ProcessText As String = "") As Single
		ProcessText = "Bearing capacity of foundation " & Math.Round(F.B / 100, 2) & "x" & Math.Round(F.L / 100, 2) & " m2" & "|"
		ProcessText = ProcessText & "HANSEN : Qult = C.Nc.Sc.dc.ic.gc.bc + q'.Nq.Sq.dq.iq.gq.bq + 0.5g.B'.Ng.Sg.dg.ig.gg.bg" & "|"
		ProcessText = ProcessText & "    Effective H=0.5Btan(45+Phi/2)=" & Math.Round(SNGinfluH_Bearing, 2) & " cm" & "|"
		ProcessText = ProcessText & "    Average : C=" & Math.Round(AveSoil.C, 2) & " kg/cm2 , Phi=" & Math.Round(AveSoil.Fi, 2) & " deg , g=" & Math.Round(AveSoil.Density * 1000, 2) & " gr/cm3" & "|"
		Dim BB, LL As Single
		If F.V <> 0 Then
			' Effective sizes from the load eccentricity. Example: B 200, MB 1000 and V 50 give eB
			' = 20 and B' = 160.
			BB = F.B - 2 * F.MB / F.V
			LL = F.L - 2 * F.ML / F.V
			ProcessText = ProcessText & "    eB=MB/V=" & Math.Round(F.MB / F.V, 2) & " , eL=ML/V=" & Math.Round(F.ML / F.V, 2) & "|"
		Else
			ProcessText = ProcessText & "    eB=MB/V=0 , eL=ML/V=0" & "|"
			BB = F.B : LL = F.L
		End If
		ProcessText = ProcessText & "    B'=B-2eB=" & Math.Round(BB / 100, 2) & "m , L'=L-2eL=" & Math.Round(LL / 100, 2) & " m" & "|"

		'Base Factors
		Dim Nc, Nq, Ng As Single
		' For Fi = 0 the fixed undrained values apply, because tan(0) would divide by zero in Nc.
		If AveSoil.Fi = 0 Then
			Nq = 1 : Nc = 5.14 : Ng = 0
		Else
			' Example: Fi = 30° gives Nq ≈ 6.134*3 ≈ 18.40, Nc ≈ 17.40/0.577 ≈ 30.14 and Ng ≈
			' 1.5*17.40*0.577 ≈ 15.07.
			Nq = Math.Exp(Math.PI * Math.Tan(AveSoil.radFi)) * Math.Tan(Math.PI / 4 + AveSoil.radFi / 2) ^ 2
			Nc = (Nq - 1) / Math.Tan(AveSoil.radFi)
			Ng = 1.5 * (Nq - 1) * Math.Tan(AveSoil.radFi)
		End If
		ProcessText = ProcessText & "    Nc=" & Math.Round(Nc, 2) & " , Nq=" & Math.Round(Nq, 2) & " , Ng=" & Math.Round(Ng, 2) & "|"

		'Scale Factores
		Dim Sc, Sq, Sg As Single
		If AveSoil.Fi = 0 Then
			' In the undrained case Sc is a small additive term, matching the 1+Sc+dc-Ic-bc-gc
			' form used in the result.
			Sc = 0.2 * BB / LL
		Else
			Sc = 1 + (Nq * BB) / (Nc * LL)
		End If
		Sq = 1 + BB / LL * Math.Sin(AveSoil.radFi)
		Sg = 1 - 0.4 * BB / LL
		' Sg never drops below 0.6.
		If Sg < 0.6 Then Sg = 0.6
		ProcessText = ProcessText & "    Sc=" & Math.Round(Sc, 2) & " , Sq=" & Math.Round(Sq, 2) & " , Sg=" & Math.Round(Sg, 2) & "|"

		'Depth factors
		Dim dc, dq, dg, Kq As Single
		' K is Df/B up to 1 and the arctangent in radians beyond it. Example: Df 300 and B 200
		' give atan(1.5) ≈ 0.983.
		If F.Df / F.B <= 1 Then
			Kq = F.Df / F.B
			ProcessText = ProcessText & "    Df/B<1 : K=Df/B=" & Math.Round(Kq, 2) & "|"
		Else
			Kq = Math.Atan(F.Df / F.B)
			ProcessText = ProcessText & "    Df/B>1 : K=ArcTan(Df/B)=" & Math.Round(Kq, 2) & "|"
		End If
		If AveSoil.Fi = 0 Then
			dc = 0.4 * Kq
		Else
			dc = 1 + 0.4 * Kq
		End If
		' At Fi = 0 the tan factor is 0, so dq is 1.
		dq = 1 + 2 * Math.Tan(AveSoil.radFi) * (1 - Math.Sin(AveSoil.radFi)) ^ 2 * Kq
		dg = 1

		'User customized factor
		If blnIgnore_AllDepthfacors_BearingCapacity Then
			ProcessText = ProcessText & "    ** CUSTOM.TXT : you have chosen to set all depth factors = 1|"
			dc = 1 : dq = 1 : dg = 1
		End If

		ProcessText = ProcessText & "    dc=" & Math.Round(dc, 2) & " , dq=" & Math.Round(dq, 2) & " , dg=" & Math.Round(dg, 2) & "|"

		'I - inclination factor for the load
		Dim Ic, Iq, Ig, Af, Ca As Single
		' The adhesion is taken as 0.8*C and acts over the effective area. Pa is set only when Fi
		' is not 0; otherwise it stays 0, and Iq and Ig become 1.
		Af = BB * LL
		Ca = 0.8 * AveSoil.C
		ProcessText = ProcessText & "    Ca~0.8C=" & Math.Round(Ca, 3) & " kg/cm2   ,   Af=B'*L'=" & Math.Round(Af / 10000, 2) & " m2" & "|"
		Dim Pa As Single
		If AveSoil.Fi <> 0 Then Pa = F.V + Ca * Af / Math.Tan(AveSoil.radFi)

		If Pa = 0 Then
			Iq = 1
		Else
			Iq = (1 - 0.5 * F.HB / Pa) ^ 3.5
		End If
		If AveSoil.Fi = 0 Then
			Ic = 0
			' Undrained additive inclination term. It stays 0 when there is no adhesion.
			If Ca <> 0 Then Ic = 0.5 - 0.5 * Math.Sqrt(1 - F.HB / (Af * Ca))
			If Pa = 0 Then
				Ig = 1
			Else
				Ig = (1 - 0.7 * F.HB / Pa) ^ 3.5
			End If
		Else
			' For Fi > 0, Ic follows from Iq and Nq.
			Ic = Iq - (1 - Iq) / (Nq - 1)
			Ig = 1
			' Eta is in degrees here, and it reduces the 0.7 exponent base.
			If Pa <> 0 Then Ig = (1 - (0.7 - F.Eta / 450) * F.HB / Pa) ^ 3.5
		End If
		ProcessText = ProcessText & "    Ic=" & Math.Round(Ic, 2) & " , Iq=" & Math.Round(Iq, 2) & " , Ig=" & Math.Round(Ig, 2) & "|"

		'G -- ground inclination factor
		Dim bc, bq, bg, gc, gq, gg As Single
		If AveSoil.Fi = 0 Then
			' As with Sc and dc, gc is additive when Fi = 0 and a multiplier otherwise.
			gc = F.Beta / 147
		Else
			gc = 1 - F.Beta / 147
		End If
		' Example: Beta = 10° gives (1-0.5*0.176)^5 ≈ 0.63.
		gq = (1 - 0.5 * Math.Tan(F.radBeta)) ^ 5
		gg = gq

		'B -- foundation base inclination factor
		If AveSoil.Fi = 0 Then
			bc = F.Eta / 147
		Else
			bc = 1 - F.Eta / 147
		End If
		' Both base factors are 1 when Eta or Fi is 0.
		bq = Math.Exp(-2 * F.radEta * Math.Tan(AveSoil.radFi))
		bg = Math.Exp(-2.7 * F.radEta * Math.Tan(AveSoil.radFi))
		ProcessText = ProcessText & "    bc=" & Math.Round(bc, 2) & " , bq=" & Math.Round(bq, 2) & " , bg=" & Math.Round(bg, 2) & "|"
		ProcessText = ProcessText & "    gc=" & Math.Round(gc, 2) & " , gq=" & Math.Round(gq, 2) & " , gg=" & Math.Round(gg, 2) & "|"

		Dim s1, s2, s3 As Single
		Dim ts As Single
		ts = SoilStress(F.GWL, S, F.Df)
		' q' is taken as Df times the density above the foundation.
		ts = F.DensityAboveFoundation * F.Df
		ProcessText = ProcessText & "    q'=Df*(soil density above foundation)=" & Math.Round(F.Df, 2) & "*" & Math.Round(F.DensityAboveFoundation, 6) & "=" & Math.Round(ts, 3) & " kg/cm2" & "|"

		s1 = AveSoil.C * Nc * Sc * dc * Ic * bc * gc
		s2 = ts * Nq * Sq * dq * Iq * bq * gq

		Dim wedgeH As Single = SNGinfluH_Bearing

		' When GWL equals -Df, the weight term uses Density reduced by 0.0009807 over the whole
		' wedge.
		If F.GWL = -F.Df Then
			s3 = 0.5 * (AveSoil.Density - 0.001) * BB * Ng * Sg * dg * Ig * bg * gg
		Else
			Dim twd As Single
			' Example of the blend: with the water at half the wedge depth, dry Density gets
			' weight 0.75 and the submerged weight 0.25. With GWL at or below wedgeH, only Density
			' is used.
			If F.GWL < wedgeH Then
				Dim twd_sat As Single
				Dim portion_emptyVoids As Single = IIf(AveSoil.e <> 0, AveSoil.e, 0.5)
				Dim Gs As Single = 2.67
				' Example: e = 0.8 gives (2.67+0.8)/1.8*0.0009807 ≈ 0.00189 kg/cm3.
				twd_sat = (Gs + portion_emptyVoids) / (1 + portion_emptyVoids) * 0.0009807
				' With the water level inside the wedge depth wedgeH, dry and submerged unit weights
				' are blended by depth. At GWL=0 the result is only the submerged weight, and at
				' GWL=wedgeH only Density.
				twd = (2 * wedgeH - F.GWL) * F.GWL / wedgeH ^ 2 * AveSoil.Density + (twd_sat - 0.0009807) / wedgeH ^ 2 * (wedgeH - F.GWL) ^ 2
				ProcessText = ProcessText & "    Water effect : Water Level=" & Math.Round(F.GWL, 2) & " cm" & "|"
				ProcessText = ProcessText & "                H=" & Math.Round(wedgeH, 2) & " cm  ,  GWL<H" & "|"
				ProcessText = ProcessText & "                Gs~2.67 , e=" & Math.Round(portion_emptyVoids, 3) & "|"
				ProcessText = ProcessText & "                sat. density=gw*(Gs+e)/(1+e)=" & Math.Round(twd_sat * 1000, 3) & " gr/cm3" & "|"
				ProcessText = ProcessText & "                effective density=" & Math.Round(twd * 1000, 3) & " gr/cm3" & "|"
			Else
				twd = AveSoil.Density
			End If 'GWL<effH
			s3 = 0.5 * twd * BB * Ng * Sg * dg * Ig * bg * gg
		End If
		' Undrained result. Su falls back to the average C when no layer supplies Su.
		If AveSoil.Fi = 0 Then
			If AveSoil.Su = 0 Then
				Bearing_Hansen = 5.14 * AveSoil.C * (1 + Sc + dc - Ic - bc - gc) + ts
				ProcessText = ProcessText & "    Phi=0  ,  SOIL.Su empty :  Su=Cu=" & Math.Round(2 * AveSoil.C, 2) & " kg/cm2" & "|"
			Else
				Bearing_Hansen = 5.14 * AveSoil.Su * (1 + Sc + dc - Ic - bc - gc) + ts
				ProcessText = ProcessText & "    Phi=0  ,  Su=" & Math.Round(2 * AveSoil.Su, 2) & " kg/cm2" & "|"
			End If
			ProcessText = ProcessText & "Shear Failure Qu = 5.14*Su(1+Sc+dc-Ic-bc-gc)+q'=" & Math.Round(Bearing_Hansen, 2) & " kg/cm2"
		Else
			' Width reduction only for B above 200 cm, applied to the weight term alone. Example:
			' B = 400 gives 1-0.25*log10(2) ≈ 0.925.
			Dim Rb As Single = 1
			If CP.ApplyRbForHansen And F.B > 200 Then
				Rb = 1 - 0.25 * Math.Log10(F.B / 200)
				ProcessText = ProcessText & "Rb=1 - 0.25 log(B/2)=" & Math.Round(Rb, 3) & "|"
			End If
			Bearing_Hansen = s1 + s2 + s3 * Rb
			ProcessText = ProcessText & "Shear Failure Qu = " & Math.Round(s1, 2) & "+" & Math.Round(s2, 2) & "+" & Math.Round(s3, 2) & IIf(Rb <> 1, "*" & Math.Round(Rb, 3) & "=", "=") & Math.Round(Bearing_Hansen, 2) & " kg/cm2"
		End If

		' The list order is B, L, wedge depth, C, Fi, density, eB, eL, B', L', area, Nc, Nq, Ng,
		' Sc, Sq, Sg, Df/B, K, dc, dq, dg, Ca, q' and Qu.
		ProcessText = Math.Round(ConvCm_To(F.B), 2) & "|"
		ProcessText = ProcessText & Math.Round(ConvCm_To(F.L), 2) & "|"
		ProcessText = ProcessText & Math.Round(ConvCm_To(SNGinfluH_Bearing), 2) & "|"
		ProcessText = ProcessText & Math.Round(ConvKgcm2_To(AveSoil.C), 2) & "|"
		ProcessText = ProcessText & Math.Round(AveSoil.Fi, 1) & "|"
		ProcessText = ProcessText & Math.Round(ConvKgcm3_To(AveSoil.Density), 2) & "|"
		If F.V <> 0 Then
			ProcessText = ProcessText & Math.Round(F.MB / F.V, 2) & "|"
			ProcessText = ProcessText & Math.Round(F.ML / F.V, 2) & "|"
		Else
			ProcessText = ProcessText & 0 & "|"
			ProcessText = ProcessText & 0 & "|"
		End If
		ProcessText = ProcessText & Math.Round(ConvCm_To(BB), 2) & "|"
		ProcessText = ProcessText & Math.Round(ConvCm_To(LL), 2) & "|"
		' Converting twice turns cm² into the user's length squared. Example: 32000 cm² gives 3.2
		' m².
		ProcessText = ProcessText & Math.Round(ConvCm_To(ConvCm_To(Af)), 2) & "|"
		ProcessText = ProcessText & Math.Round(Nc, 2) & "|"
		ProcessText = ProcessText & Math.Round(Nq, 2) & "|"
		ProcessText = ProcessText & Math.Round(Ng, 2) & "|"
		ProcessText = ProcessText & Math.Round(Sc, 2) & "|"
		ProcessText = ProcessText & Math.Round(Sq, 2) & "|"
		ProcessText = ProcessText & Math.Round(Sg, 2) & "|"
		ProcessText = ProcessText & Math.Round(F.Df / F.B, 2) & "|"
		ProcessText = ProcessText & Math.Round(Kq, 2) & "|"
		ProcessText = ProcessText & Math.Round(dc, 2) & "|"
		ProcessText = ProcessText & Math.Round(dq, 2) & "|"
		ProcessText = ProcessText & Math.Round(dg, 2) & "|"
		ProcessText = ProcessText & Math.Round(ConvKgcm2_To(Ca), 2) & "|"
		ProcessText = ProcessText & Math.Round(ConvKgcm2_To(ts), 2) & "|"
		ProcessText = ProcessText & Math.Round(ConvKgcm2_To(Bearing_Hansen), 2)

	End Function

	Private Function Bearing_Terzaghi(ByVal F As Foundation, ByVal S() As Soil, Optional ByRef ProcessText As String = "") As Single
		MsgBox("Terzaghi not implemented! Use Hansen method.")
	End Function

#End Region

#Region "Database"
	''' <summary>
	''' Application name used as the registry key in every GetSetting and SaveSetting call.
	''' </summary>
	Public strSoftwareName As String = "Peysanj"
	Public LicenseHolder As String = "{Evaluation Copy}"
	Public strSQL_ServerName As String
	''' <summary>
	''' One shared connection. The DB helpers open it when needed, and TestConnection and
	''' CopyDetailsTable close it.
	''' </summary>
	Public Peysanj4_CNN As New OleDbConnection
	''' <summary>
	''' Applies the stored culture, default en-CA, to both UI text and formatting.
	''' </summary>
	Public Sub LoadLanguageUI()
		Dim strCulture As String = GetSetting(strSoftwareName, "Language", "UIculture", "en-CA")
		Thread.CurrentThread.CurrentUICulture = New CultureInfo(strCulture)
		Thread.CurrentThread.CurrentCulture = New CultureInfo(strCulture)
		' Forces a dot as the decimal separator, so numbers in ProcessText and the reports look
		' the same under every culture.
		Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = "."
	End Sub
	''' <summary>
	''' myProject.ShowChart may move the chart to another container, so its parent, location and
	''' size are saved first and restored afterward.
	''' </summary>
	Public Sub ShowChartTool(ByVal ch As C1.Win.C1Chart.C1Chart)
		Dim OldSize As New Size
		Dim OldLocation As New Point
		OldSize = ch.Size
		OldLocation = ch.Location

		Dim OldParent As Object = ch.Parent
		myProject.ShowChart(ch, True)
		ch.Parent = OldParent
		ch.Location = OldLocation
		ch.Size = OldSize
	End Sub
	''' <summary>
	''' Replaces any method code below its group's lowest value, such as an unset 0, with a default.
	''' Some defaults are not the lowest code: depth correction gets Method2, elastic settlement
	''' gets Stein and consolidation stress gets 2:1. Codes above a group are kept.
	''' </summary>
	Public Sub VerifyCP()
		Try
			With CP
				If .SPT_Corr_Borehole < calcMethods.L_BoreholeCorSPT_Method1 Then .SPT_Corr_Borehole = calcMethods.L_BoreholeCorSPT_Method1
				If .SPT_Corr_Depth < calcMethods.L_DepthCorSPT_Method1 Then .SPT_Corr_Depth = calcMethods.L_DepthCorSPT_Method2
				If .SPT_Corr_Rod < calcMethods.L_RodCorSPT_Method1 Then .SPT_Corr_Rod = calcMethods.L_RodCorSPT_Method1
				If .SPT_Corr_Sampling < calcMethods.L_SamplingCorSPT_Method1 Then .SPT_Corr_Sampling = calcMethods.L_SamplingCorSPT_Method1
				If .Settl_Consol < calcMethods.S_Consol_DAS Then .Settl_Consol = calcMethods.S_Consol_DAS
				If .Settl_Elastic < calcMethods.S_ElasticAve Then .Settl_Elastic = calcMethods.S_Stein
				If .PercentOfTarget < 0 Then .PercentOfTarget = 0
				If .DeltaP_for_Sc < calcMethods.Dp_Uniform Then .DeltaP_for_Sc = calcMethods.Dp_2_1
				If .DeltaP_for_Se < calcMethods.Dp_Uniform Then .DeltaP_for_Se = calcMethods.Dp_Uniform
				If .DeltaP_for_H < calcMethods.Dp_Uniform Then .DeltaP_for_H = calcMethods.Dp_Uniform
				If .Bearing_MultiLayer < calcMethods.B_Hansen Then .Bearing_MultiLayer = calcMethods.B_Hansen
				If .Bearing_SingleLayer < calcMethods.B_Hansen Then .Bearing_SingleLayer = calcMethods.B_Hansen
			End With
		Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Exclamation, "VerifyCP")
		End Try
	End Sub
	''' <summary>
	''' On Error Resume Next skips any property the chart rejects and applies the rest.
	''' </summary>
	Public Sub SetChartAppearance(ByVal ch As C1.Win.C1Chart.C1Chart)
		On Error Resume Next
		With ch
			.BorderStyle = BorderStyle.None
			.Style.Border.BorderStyle = 1
			.BackColor = Color.Transparent
			.ChartArea.PlotArea.BackColor = Color.White
			With .ChartArea
				.Margins.SetMargins(0, 0, 0, 0)
				.PlotArea.BackColor = Color.Transparent
				.PlotArea.Boxed = True
				With .AxisX
					.Font = New Font("verdana", 8, FontStyle.Regular, GraphicsUnit.Point)
					.ForeColor = Color.Black
					.Thickness = 1
					.TickMajor = 2
					.Compass = 0
				End With 'x
				With .AxisY
					.Font = New Font("verdana", 8, FontStyle.Regular, GraphicsUnit.Point)
					.ForeColor = Color.Black
					.Thickness = 1
					.TickMajor = 2
				End With
				.Style.Border.Rounding.All = 0
				.Style.Border.BorderStyle = 1
				.Style.BackColor = Color.Transparent
				.PlotArea.Boxed = False
			End With
			.Style.BackColor = Color.Transparent
			.ChartArea.AxisY.TickMajor = 2
			.ChartArea.AxisY.TickMinor = 2
			.ChartArea.AxisY.TickLabels = 3
			.ChartArea.PlotArea.AlarmZones.Clear()
			.ChartArea.AxisX.AnnoFormat = 2
			.ChartArea.AxisX.GridMajor.Color = Color.FromArgb(100, 70, 70, 70)
			.ChartArea.AxisY.GridMajor.Color = Color.FromArgb(100, 70, 70, 70)

			Dim i As Integer
			For i = 0 To .ChartGroups(0).ChartData.SeriesList.Count - 1
				.ChartGroups(0).ChartData.SeriesList(i).SymbolStyle.OutlineWidth = 0
				.ChartGroups(0).ChartData.SeriesList(i).SymbolStyle.Size = 4
				.ChartGroups(0).ChartData.SeriesList(i).LineStyle.Thickness = 3
				' Line patterns repeat every five series.
				.ChartGroups(0).ChartData.SeriesList(i).LineStyle.Pattern = i Mod 5
			Next
			.UseAntiAliasedText = True
			.UseAntiAliasedGraphics = True
			With .Legend
				.Compass = 1
				.Style.ForeColor = Color.Black
				.Style.Font = ch.ChartArea.AxisX.Font
			End With

		End With
	End Sub
	''' <summary>
	''' Opens the compiled help file for the current language from the Help folder beside the
	''' program. Any failure is silently ignored.
	''' </summary>
	Public Sub ShowPeysanjHelp(ByVal _callerFRM As Object, ByVal _id As String)
		Try
			Help.ShowHelp(_callerFRM, Application.StartupPath & "\Help\Peysanj_" & getLanguageCode() & ".chm", HelpNavigator.TopicId, _id)
		Catch ex As Exception
		End Try
	End Sub
	''' <summary>
	''' Only en-CA and fa-IR have codes, and every other culture falls back to EN.
	''' </summary>
	Public Function getLanguageCode() As String
		On Error Resume Next
		Dim strTemp As String = GetSetting(strSoftwareName, "Language", "UIculture", "en-CA")
		Select Case strTemp
			Case "en-CA" : Return "EN"
			Case "fa-IR" : Return "FA"
		End Select
		Return "EN"
	End Function
	''' <summary>
	''' Looks up a key such as strID_en or strID_fa. A missing entry returns the key itself, so the
	''' UI still shows text.
	''' </summary>
	Public Function getResourceString(ByVal strID As String) As String
		Try
			getResourceString = My.Resources.ResourceManager.GetString(strID & "_" & getLanguageCode.ToLower.Trim)
			If getResourceString = "" Then getResourceString = strID
		Catch ex As Exception : MsgBox("Cannot load string from resources." & vbNewLine & vbNewLine & ex.Message)
		End Try
	End Function
	''' <summary>
	''' The getUnitStr functions return Object. Before Units.Init they match no Case and return
	''' Nothing.
	''' </summary>
	Public Function getUnitStr_UnitWeight()
		On Error Resume Next
		Select Case Units.UnitWeight
			Case U_UnitWeight.grCm3 : getUnitStr_UnitWeight = "gr/cm3"
			Case U_UnitWeight.kNm3 : getUnitStr_UnitWeight = "kN/m3"
			Case U_UnitWeight.pcf : getUnitStr_UnitWeight = "pcf"
		End Select
	End Function
	''' <summary>
	''' The Ks label follows the unit system rather than the unit-weight field, matching the IsKs
	''' scaling in ConvKgcm3_To.
	''' </summary>
	Public Function getUnitStr_Ks()
		On Error Resume Next
		Select Case Units.CurrentUnitSystem
			Case enUnitSystems.Metric_Asia : getUnitStr_Ks = "kg/cm3"
			Case enUnitSystems.Metric_America : getUnitStr_Ks = "kN/m3"
			Case enUnitSystems.Imperial : getUnitStr_Ks = "kips/ft3"
		End Select
	End Function
	Public Function getUnitStr_Force()
		On Error Resume Next
		Select Case Units.Force
			Case U_Force.Kgf : getUnitStr_Force = "kgf"
			Case U_Force.kip : getUnitStr_Force = "kip"
			Case U_Force.kN : getUnitStr_Force = "kN"
		End Select
	End Function
	Public Function getUnitStr_Stress(Optional ByVal _To_Ksf As Boolean = False)
		On Error Resume Next
		Select Case Units.Stress
			Case U_Stress.KgCm2 : getUnitStr_Stress = "kg/cm2"
			Case U_Stress.kPa : getUnitStr_Stress = "kPa"
			Case U_Stress.psf : If _To_Ksf Then getUnitStr_Stress = "ksf" Else getUnitStr_Stress = "psf"
		End Select
	End Function
	Public Function getUnitStr_Length()
		On Error Resume Next
		Select Case Units.Length
			Case U_Length.Meter : getUnitStr_Length = "m"
			Case U_Length.Feet : getUnitStr_Length = "ft"
		End Select
	End Function


#End Region

#Region "DB"

	Public Enum enDPI As Integer
		DPI72 = 1
		DPI96 = 2
		DPI144 = 3
		DPI150 = 7
		DPI280 = 4
		DPI300 = 5
		DPI360 = 6
	End Enum
	''' <summary>
	''' Copies every grid cell's text, with row and column visibility, into a preview table at (_x,
	''' _y). Even rows are shaded, and row 0 becomes a bold header with a bottom border. Returns
	''' Nothing after showing a message on error.
	''' </summary>
	Public Function CreatTableFromFlexgrid(ByVal grd As C1.Win.C1FlexGrid.C1FlexGrid, ByVal _x As Single, ByVal _y As Single, Optional ByVal _width As Single = 0) As C1.C1Preview.RenderTable
		Try
			Dim _table As New C1.C1Preview.RenderTable(grd.Rows.Count, grd.Cols.Count)
			Dim _Padding As C1.C1Preview.Offsets

			_Padding.All = "1pt"
			With _table
				.Style.Font = New Font("tahoma", 8)

				For i As Integer = 0 To .Rows.Count - 1
					.Rows(i).Style.Padding = _Padding
					.Rows(i).Style.Borders.Bottom = C1.C1Preview.LineDef.Empty
					.Rows(i).Visible = grd.Rows(i).Visible

					If (i Mod 2) = 0 Then .Rows(i).Style.BackColor = Color.FromArgb(255, 240, 240, 240)
					For j As Integer = 0 To .Cols.Count - 1
						.Rows(i)(j).Text = grd.GetData(i, j)
					Next
				Next

				.X = _x
				.Y = _y
				If _width <> 0 Then .Width = _width
				' With more than six columns the header text is turned 90° so the columns can stay
				' narrow.
				If grd.Cols.Count > 6 Then .Rows(0).Style.TextAngle = 90

				.Rows(0).Style.Borders.Bottom = New C1.C1Preview.LineDef("1pt", Color.Gray)
				.Rows(0).Style.WordWrap = True

				.Rows(0).Style.Font = New Font("tahoma", 7, FontStyle.Bold)
				For i As Integer = 0 To .Cols.Count - 1
					' Column widths keep the grid's proportions scaled to _width. Without _width,
					' the table keeps its default widths.
					If _width <> 0 Then .Cols(i).Width = grd.Cols(i).WidthDisplay / grd.Width * _width

					.Cols(i).Visible = grd.Cols(i).Visible
					.Cols(i).Style.Borders.Left = New C1.C1Preview.LineDef("1pt", Color.Gray)
					.Cols(i).Style.Borders.Right = New C1.C1Preview.LineDef("1pt", Color.Gray)
					.Cols(i).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
					.Cols(i).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center

				Next

			End With
			Return _table
		Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Exclamation, "CreatTableFromFlexgrid")
		End Try
	End Function
	Public Sub DecorateFlexGrid(ByVal dg As C1.Win.C1FlexGrid.C1FlexGrid)
		NovoTools.Project.DecorateFlexGrid(dg, "en-CA")
	End Sub
	''' <summary>
	''' Resets the grid to one fixed header row and no data, then makes it read-only and
	''' word-wrapped.
	''' </summary>
	Public Sub DecorateDetailsGrid(ByVal dg As C1.Win.C1FlexGrid.C1FlexGrid)
		Try
			With dg
				.Rows.Count = 1
				.Rows.Fixed = 1
				.Cols.Fixed = 0
				.ExtendLastCol = True
				DecorateFlexGrid(dg)
				.AllowAddNew = False
				.AllowEditing = False
				.AllowDelete = False
				.AllowSorting = 0
				.AllowResizing = -1
				.AutoResize = True
				.Styles.Normal.WordWrap = True
				.Styles.Alternate.WordWrap = True
				.Visible = True
				.ScrollBars = ScrollBars.Both
				.ScrollOptions = 1
			End With
		Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Exclamation, "DecorateDetailsGrid")
		End Try
	End Sub
	''' <summary>
	''' Runs a non-query on the shared connection and leaves it open. Returns True on success, or
	''' False after showing the error.
	''' </summary>
	Public Function DB_ExecuteCommand(ByVal strCommand As String) As Boolean
		Try
			If Peysanj4_CNN.State <> ConnectionState.Open Then Peysanj4_CNN.Open()
			Dim comm As New OleDbCommand(strCommand, Peysanj4_CNN)
			comm.ExecuteNonQuery()
			Return True
		Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Exclamation, "DB_ExecuteCommand")
		Finally
		End Try
	End Function
	''' <summary>
	''' The returned reader keeps the shared connection busy, and the caller must close it. Returns
	''' Nothing after an error message.
	''' </summary>
	Public Function DB_GetRecords(ByVal strCommand As String) As OleDbDataReader
		Try
			If Peysanj4_CNN.State <> ConnectionState.Open Then Peysanj4_CNN.Open()
			Dim comm As New OleDbCommand(strCommand, Peysanj4_CNN)
			DB_GetRecords = comm.ExecuteReader
		Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Exclamation, "DB_GetRecords")
		End Try
	End Function
	Public Function DB_GetScalar(ByVal strCommand As String) As String
		Try
			If Peysanj4_CNN.State <> ConnectionState.Open Then Peysanj4_CNN.Open()
			Dim comm As New OleDbCommand(strCommand, Peysanj4_CNN)
			' Every caller asks MAX(ProjectID)+1 for a new ID; an empty table gives Null, so the first ID is 1.
			Dim v As Object = comm.ExecuteScalar
			Return IIf(IsDBNull(v), 1, v)
		Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Exclamation, "DB_GetRecords")
		End Try
	End Function
	''' <summary>
	''' Builds the connection string on first use and always closes the connection in Finally. On
	''' failure it can open the options dialog on its third tab.
	''' </summary>
	Public Function TestConnection(ByVal ShowMessage As Boolean, ByVal ShowSettingForm As Boolean) As Boolean
		Try
			If Peysanj4_CNN.ConnectionString = "" Then Peysanj4_CNN.ConnectionString = GetConnectionString()
			If Peysanj4_CNN.State <> ConnectionState.Open Then Peysanj4_CNN.Open()

			If ShowMessage And Not ShowSettingForm Then MsgBox(getResourceString("db_ok"), MsgBoxStyle.Information)
			Return True
		Catch ex As Exception
			MsgBox(getResourceString("db_notfound") & vbNewLine & ex.Message & vbNewLine & vbNewLine & "Please note that ACE12 Data Provider is required for 64bit Windows operating systems. In order to obtain this package please contact us.", MsgBoxStyle.Critical)
			If ShowSettingForm Then
				Dim frm As New frmOptions
				frm.TabControl1.SelectedIndex = 2
				frm.ShowDialog()
			End If
			Return False
		Finally
			If Peysanj4_CNN.State = ConnectionState.Open Then Peysanj4_CNN.Close()
		End Try
	End Function
	''' <summary>
	''' For Access, the first run copies the database and two text files from the program folder
	''' into the user's application-data folder and stores that path. Later runs use whatever path
	''' is stored. A failed copy shows a message, and a connection string is still returned. A
	''' DBtype outside the three gives Nothing.
	''' </summary>
	Public Function GetConnectionString() As String

		If DBtype <= enDBtype.Access Then
			Dim strAccessPath As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\" & "PEYSANJ4.mdb"
			Try
				If Not System.IO.File.Exists(strAccessPath) Then
					System.IO.File.Copy(Application.StartupPath & "\peysanj4.mdb", strAccessPath)
					System.IO.File.Copy(Application.StartupPath & "\config.txt", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Config.txt")
					System.IO.File.Copy(Application.StartupPath & "\custom.txt", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Custom.txt")
					SaveSetting(strSoftwareName, "CP", "Access_FilePath", strAccessPath)
				End If
			Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Exclamation, "GetConnectionString")
			End Try

			Dim dbPath As String = GetSetting(strSoftwareName, "CP", "Access_FilePath", strAccessPath)
			Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbPath

		ElseIf DBtype = enDBtype.SQL2000 Then
			Return "Provider=SQLOLEDB.1;Integrated Security=SSPI;User ID=sa;Initial Catalog=Peysanj4;Data Source=" & strSQL_ServerName & ";Password="

		ElseIf DBtype = enDBtype.MySQL Then
			Return "Provider=MySQLProv;Data Source=mydb;User Id=myUsername;Password=myPassword;"

		End If
	End Function
	''' <summary>
	''' Copies every row of _Table belonging to _PrevPrjID under the new ID _PrjID. A failed row
	''' insert shows a message and makes the result False, and the loop goes on with the next row.
	''' </summary>
	Public Function CopyDetailsTable(ByVal _PrjID As Long, ByVal _PrevPrjID As Long, ByVal _Table As String) As Boolean
		Dim r As OleDbDataReader = Nothing
		Try
			Dim strSQL As String = ""
			CopyDetailsTable = True
			r = DB_GetRecords("SELECT * FROM " & _Table & " WHERE ProjectID=" & _PrevPrjID)
			Do While r.Read
				strSQL = "INSERT INTO " & _Table & "("
				' Column 0 is left out of the insert, and column 1 receives _PrjID. Example:
				' columns (ID, ProjectID, A, B) give INSERT INTO T(ProjectID,A,B) VALUES(5,?,?).
				For i As Int16 = 1 To r.FieldCount - 1
					strSQL = strSQL & r.GetName(i) & ","
				Next i
				strSQL = strSQL.Substring(0, strSQL.Length - 1)

				strSQL = strSQL & ") VALUES(" & _PrjID & ","
				For i As Int16 = 2 To r.FieldCount - 1
					strSQL = strSQL & "?,"
				Next i
				strSQL = strSQL.Substring(0, strSQL.Length - 1) & ")"

				Dim comm As New OleDbCommand(strSQL, Peysanj4_CNN)
				' OleDb binds the ? markers by position, so the parameters must be added in column
				' order from 2 onward.
				For i As Int16 = 2 To r.FieldCount - 1
					comm.Parameters.AddWithValue("@p" & i, r.GetValue(i))
				Next i
				Try
					comm.ExecuteNonQuery()
				Catch exInsert As Exception : MsgBox(exInsert.Message, MsgBoxStyle.Exclamation, "DB_ExecuteCommand") : CopyDetailsTable = False
				End Try
			Loop
		Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Critical) : Return False
		Finally
			' The reader and the shared connection are closed whether or not every row was copied.
			If r IsNot Nothing Then r.Close()
			Peysanj4_CNN.Close()
		End Try
	End Function
	''' <summary>
	''' On Error Resume Next skips any field that fails to copy and continues with the rest.
	''' </summary>
	Public Sub updatePublicProjectInfo(ByVal objLocalProject As NovoTools.Project)
		On Error Resume Next
		With myProject
			.JobTitle = objLocalProject.JobTitle
			.Client = objLocalProject.Client
			.Address = objLocalProject.Address
			.JobCode = objLocalProject.JobCode
			.CalculatedBy = objLocalProject.CalculatedBy
			.CheckedBy = objLocalProject.CheckedBy
			.Remarks = objLocalProject.Remarks
		End With
	End Sub
	''' <summary>
	''' Reverse of updatePublicProjectInfo: the same seven fields are copied from the shared project
	''' into the local one.
	''' </summary>
	Public Sub getProjectInfoFromPublic(ByVal objLocalProject As NovoTools.Project)
		On Error Resume Next
		With objLocalProject
			.JobTitle = myProject.JobTitle
			.Client = myProject.Client
			.Address = myProject.Address
			.JobCode = myProject.JobCode
			.CalculatedBy = myProject.CalculatedBy
			.CheckedBy = myProject.CheckedBy
			.Remarks = myProject.Remarks
		End With
	End Sub

#End Region

End Module
