' Builds the plotted data and derived parameters for the Purcell capillary-pressure forms. It
' covers the Swanson and Thomeer model curves, the radius range, the peak pore radius and
' porosity, Corey fractional flow, which child form gets focus, and the split of raw
' pressure–volume data into curves. The methods share QUARIDOR.Purcell, the VAR_GraphData,
' VAR_InfoProperties, VAR_EditPoints and VAR_DataPoints tables, and the global Indice selector.
' Indice is set to a table slot before each helper call; the graph routines restore the caller's
' value on exit. PUR_Calcul_Parameters reads the CurveType flags and MaxPoreVolume_SI that
' PUR_Initialisation sets.
Option Compare Text
Option Strict Off
Option Explicit On

Partial Friend Class frmPUR_Home
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the graph slot named by Indice (3 or 23) with three things: one Swanson edit point, a
    ''' sampled analytical curve between the Pc interval bounds, and a two-point constant-ratio
    ''' line. Any runtime error hides that graph.
    ''' </summary>
    Public Sub PUR_Calcul_GraphData_XY_Swanson()
        On Error GoTo ErrorHandler

        ' An Indice of 0 means no graph slot is selected, so nothing is built.
        If Indice = 0 Then Exit Sub

		Dim p As Integer
        Dim Iinjection As Integer
        Dim XReal As Double
        Dim YReal As Double
        Dim LogP As Double
		Dim Saturation As Double
        Dim Vol_Injection As Double
        Dim XAdim As Double
        Dim Vi As Double
		Dim Zmin, Zmax As Double
		Dim Ymin As Double
		Dim ok As Boolean

        Dim Iindex As Integer = Indice

        With QUARIDOR.Purcell
            Vol_Injection = .PUR_Perm_PcIntervalMin_SI

			Ymin = .PUR_Perm_PcIntervalMax_SI

            ' The lower bound is floored at 1e-10 so its log10 stays finite; a non-positive upper
            ' bound cannot be logged, so the method stops.
            If Vol_Injection < 0.0000000001 Then Vol_Injection = 0.0000000001
            If Ymin <= 0.0# Then Exit Sub

            ' Both bounds become log10 values, so the curve is sampled evenly in log pressure: an
            ' interval of 1e4 to 1e6 gives Zmin 4 and Zmax 6.
            Zmin = Math.Log(Vol_Injection) / Math.Log(10.0#)
            Zmax = Math.Log(Ymin) / Math.Log(10.0#)

            ' A reversed or zero-width interval shows a message and goes to the handler, which
            ' hides the graph.
            If Zmax - Zmin < 0.0000000001 Then
                MsgBox("error in Pc interval")
                GoTo ErrorHandler
            End If

            With QUARIDOR.VAR_GraphData(Iindex)
                Indice = Iindex
                Call GEN_Efface_GraphData()
                .EditPoints_NbPoints = 1
                ReDim .EditPoints_Value(3, 1)

                ' The Swanson point is stored in display units by dividing the SI values by the
                ' slot's unit factors.
                .EditPoints_Value(1, 1) = (QUARIDOR.Purcell.PUR_Swanson_Sat_SI) / QUARIDOR.VAR_InfoGraph_XY(Iindex).UnitXFactor
                .EditPoints_Value(2, 1) = (QUARIDOR.Purcell.PUR_Swanson_Pc_SI) / QUARIDOR.VAR_InfoGraph_XY(Iindex).UnitYFactor

                .EditPoints_Value(3, 1) = 1.0#

                ' The sample count comes from the displayed graph's setting; 0 means none was set,
                ' so 99 samples are used.
                If QUARIDOR.VAR_DisplayGraph_XY(QUARIDOR.Indice).Analytical_NbPoints = 0 Then
                    Iinjection = 99
                Else
                    Iinjection = QUARIDOR.VAR_DisplayGraph_XY(QUARIDOR.Indice).Analytical_NbPoints
                End If

                ReDim .Analytical_Value(3, 1)
                .Analytical_NbPoints = 0
                ' Indice is switched to 14 before the GEN_Calcul_XAdim and Calcul_Analytical calls
                ' below, and is put back from Iindex at Suite or ErrorHandler.
                Indice = 14

                For p = 1 To Iinjection
                    ' Evenly spaced in log10: with 99 samples over 4..6 the step is 2/98, so
                    ' sample 50 sits at LogP 5 and Vi = 1e5.
                    LogP = Zmin + (p - 1) * (Zmax - Zmin) / (Iinjection - 1)
                    Vi = Math.Pow(10.0#, LogP)

                    XAdim = GEN_Calcul_XAdim(LogP)

                    ' Samples whose dimensionless position falls outside 0..1, or that
                    ' Calcul_Analytical reports as failed, are dropped, so Analytical_NbPoints can
                    ' end below Iinjection.
                    If XAdim < 0.0# Or XAdim > 1.0# Then GoTo Next_b

                    Call Calcul_Analytical(XAdim, Saturation, ok)

                    If ok = False Then GoTo Next_b

                    .Analytical_NbPoints = .Analytical_NbPoints + 1
                    ReDim Preserve .Analytical_Value(3, .Analytical_NbPoints)

					Dim S As Double
                    ' For slot 3 X is 1 − Saturation; for slot 23 X is 1 − S, which is Saturation
                    ' itself. Only these two slots set XReal and YReal.
                    S = 1.0# - Saturation

                    Select Case Iindex
                        Case 3 ' Purcell Injection
                            XReal = S
                            YReal = Vi
                        Case 23 ' Purcell Extrusion
                            XReal = 1.0# - S
                            YReal = Vi
                    End Select
                    .Analytical_Value(1, .Analytical_NbPoints) = XReal / QUARIDOR.VAR_InfoGraph_XY(Iindex).UnitXFactor
                    .Analytical_Value(2, .Analytical_NbPoints) = YReal / QUARIDOR.VAR_InfoGraph_XY(Iindex).UnitYFactor
                    .Analytical_Value(3, .Analytical_NbPoints) = 1.0#
Next_b:
                Next
                ' The simulation line always has two points, one at each end of the Pc interval.
                .Simulation_NbPoints = 2
                ReDim .Simulation_Value_X(2, 1)
                ReDim .Simulation_Value_Y(2, 1)
                ReDim .Simulation_Value_Code(2, 1)
                ' A zero Swanson saturation or Pc would make the ratio undefined, so the line is
                ' skipped.
                If QUARIDOR.Purcell.PUR_Swanson_Sat_SI < 0.0000000001 Then GoTo Suite
                If QUARIDOR.Purcell.PUR_Swanson_Pc_SI < 0.0000000001 Then GoTo Suite

                ' Qc is the Pc/saturation ratio at the Swanson point; each endpoint keeps that
                ' ratio. For example, Pc 2e5 and Sat 0.5 give Qc 4e5, so a bound of 1e4 maps to X
                ' 0.025.
                Dim Qc As Double = (QUARIDOR.Purcell.PUR_Swanson_Pc_SI) / (QUARIDOR.Purcell.PUR_Swanson_Sat_SI)

				' constant Q
                XReal = Vol_Injection / Qc

				YReal = (Vol_Injection)
                .Simulation_Value_X(1, 1) = XReal / QUARIDOR.VAR_InfoGraph_XY(Iindex).UnitXFactor
                .Simulation_Value_Y(1, 1) = YReal / QUARIDOR.VAR_InfoGraph_XY(Iindex).UnitYFactor
                .Simulation_Value_Code(1, 1) = 1.0#

                XReal = Ymin / Qc
                YReal = (Ymin)
                .Simulation_Value_X(2, 1) = XReal / QUARIDOR.VAR_InfoGraph_XY(Iindex).UnitXFactor
                .Simulation_Value_Y(2, 1) = YReal / QUARIDOR.VAR_InfoGraph_XY(Iindex).UnitYFactor
                .Simulation_Value_Code(2, 1) = 1.0#
            End With
        End With
Suite:
        Indice = Iindex
        Exit Sub

' Restores the caller's slot before hiding its graph, since Indice was switched to 14 during
' sampling.
ErrorHandler:
        Indice = Iindex
        VAR_DisplayGraph_XY(Indice).Visible = False
    End Sub

    ''' <summary>
    ''' Builds the Thomeer slot from edit table 14, where column 1 holds log10 pressure and column 2
    ''' holds saturation. The experimental points are kept within the property's log-pressure range.
    ''' The model pressure is computed at each of the same saturations.
    ''' </summary>
    Public Sub PUR_Calcul_Graphdata_XY_Thomeer()
        If QUARIDOR.Indice = 0 Then Exit Sub
        On Error GoTo ErrorHandler
		Dim Logx As Double
		Dim p As Integer
        Dim Indice_Hold As Integer
        Dim NbPoi As Integer
        Dim LogPressure As Double
        Dim Small_Pressure As Double
        Dim Large_Pressure As Double
		Dim Pressure As Double
		Dim S2 As Double
		Dim ok As Boolean

        Indice_Hold = Indice

        ok = True

        ' These bounds are compared with column 1 below, so they are log10 pressures, not
        ' pressures.
        Small_Pressure = VAR_InfoProperties(14).LowerX_Values_SI
        Large_Pressure = VAR_InfoProperties(14).LargerX_Values_SI

        If Large_Pressure - Small_Pressure < 1.0E-30 Then Exit Sub

        With VAR_GraphData(Indice_Hold)
            Call GEN_Efface_GraphData()

            ' *********************************** Experimentals

            NbPoi = VAR_EditPoints(14).NbPoints

            ' With no edit points the handler only restores Indice; the graph stays cleared but is
            ' not hidden.
            If NbPoi = 0 Then GoTo ErrorHandler
            ReDim .EditPoints_Value(3, 1)
            .EditPoints_NbPoints = 0

            For p = 1 To NbPoi
                LogPressure = VAR_EditPoints(14).Values_SI(1, p)
                S2 = VAR_EditPoints(14).Values_SI(2, p)
                Pressure = Math.Pow(10.0#, LogPressure)

                ' Points outside the log range are skipped, so EditPoints_NbPoints counts only
                ' those kept.
                If LogPressure < Small_Pressure Or LogPressure > Large_Pressure Then GoTo Next_a

                .EditPoints_NbPoints = .EditPoints_NbPoints + 1
                ReDim Preserve .EditPoints_Value(3, .EditPoints_NbPoints)

                ' X is the complement of the stored saturation, and both axes apply the slot's
                ' unit factor and then subtract its shift.
                .EditPoints_Value(1, .EditPoints_NbPoints) = (1.0# - S2) / QUARIDOR.VAR_InfoGraph_XY(Indice_Hold).UnitXFactor - QUARIDOR.VAR_InfoGraph_XY(Indice_Hold).UnitXshift
                .EditPoints_Value(2, .EditPoints_NbPoints) = Pressure / QUARIDOR.VAR_InfoGraph_XY(Indice_Hold).UnitYFactor - QUARIDOR.VAR_InfoGraph_XY(Indice_Hold).UnitYshift

                .EditPoints_Value(3, .EditPoints_NbPoints) = 1.0#

Next_a:
            Next

            ' *********************************** Analytical

            ' Saturation / Volume cumule

            ReDim .Analytical_Value(3, 1)
            .Analytical_NbPoints = 0


            ' The analytical curve reuses every experimental saturation, including those the range
            ' filter above dropped, and filters its own points afterwards.
            For p = 1 To NbPoi


                LogPressure = VAR_EditPoints(14).Values_SI(1, p)
                S2 = VAR_EditPoints(14).Values_SI(2, p)

                If QUARIDOR.Purcell.PUR_Thomeer_Vol_SI < 1.0E-30 Then GoTo Next_b
				' Logx is the log10 of S2 × porosity / Thomeer volume. A non-positive ratio has no
				' log, so that point is skipped.
				Logx = S2 * QUARIDOR.Purcell.PUR_Perm_Porosity_SI / QUARIDOR.Purcell.PUR_Thomeer_Vol_SI

                If Logx < 1.0E-30 Then GoTo Next_b

                Logx = Math.Log(Logx) / Math.Log(10.0#)

                ' A ratio of about 1 makes Logx about 0, and −G/Logx would blow up, so that point
                ' is skipped.
                If Math.Abs(Logx) < 0.0000000001 Then GoTo Next_b
				' Example: S2 0.5, porosity 0.2 and Thomeer volume 0.2 give ratio 0.5 and Logx
				' −0.301; with G 0.3, Pressure = Pd × e^0.997 ≈ 2.71 × Pd.
				Pressure = QUARIDOR.Purcell.PUR_Thomeer_Pd_SI * Math.Exp(-QUARIDOR.Purcell.PUR_Thomeer_G / Logx)

                ' When a Pc interval is set, the model pressure must lie inside it; otherwise the
                ' experimental log pressure must lie in the property range.
                If QUARIDOR.Purcell.PUR_Perm_PcIntervalMax_SI - QUARIDOR.Purcell.PUR_Perm_PcIntervalMin_SI > 1.0E-30 Then
                    If Pressure > QUARIDOR.Purcell.PUR_Perm_PcIntervalMax_SI Or Pressure < QUARIDOR.Purcell.PUR_Perm_PcIntervalMin_SI Then GoTo Next_b
                Else
                    If LogPressure < Small_Pressure Or LogPressure > Large_Pressure Then GoTo Next_b
                End If

                .Analytical_NbPoints = .Analytical_NbPoints + 1
                ReDim Preserve .Analytical_Value(3, .Analytical_NbPoints)

                .Analytical_Value(1, .Analytical_NbPoints) = (1.0# - S2) / QUARIDOR.VAR_InfoGraph_XY(Indice_Hold).UnitXFactor - QUARIDOR.VAR_InfoGraph_XY(Indice_Hold).UnitXshift
                .Analytical_Value(2, .Analytical_NbPoints) = Pressure / QUARIDOR.VAR_InfoGraph_XY(Indice_Hold).UnitYFactor - QUARIDOR.VAR_InfoGraph_XY(Indice_Hold).UnitYshift

                .Analytical_Value(3, .Analytical_NbPoints) = 1.0#
Next_b:
            Next
            ' Indice is restored only after the frames refresh, so that refresh still sees the
            ' slot held at entry.
            Call Actualise_Frames()
            Indice = Indice_Hold

        End With
        Exit Sub

ErrorHandler:
        Indice = Indice_Hold

    End Sub


    ''' <summary>
    ''' Derives four things: the pore-radius bounds, the radius where each curve's analytical
    ''' derivative peaks, porosity, and the permeability porosity. With On Error Resume Next, a
    ''' failing statement is passed over and the steps after it still run.
    ''' </summary>
    Private Sub PUR_Calcul_Parameters()
        On Error Resume Next

		Dim p As Integer
		Dim n As Integer
		Dim Delta As Double
		Dim Vol_Add As Double
		Dim Small_Pressure As Double
		Dim Large_Pressure As Double
		Dim LogPressure As Double
		Dim Pressure As Double
		Dim XAdim As Double
		Dim ok As Boolean


		Dim Radius As Double
        Dim XReal As Double
        Dim YReal As Double
		Dim Derivative As Double
		Dim Minimum_Pressure As Double
		Dim Maximum_Pressure As Double


        With QUARIDOR.Purcell

            ' ****************************************************
            ' Define Range of radius
            If QUARIDOR.VAR_InfoProperties(1).Analytical_Type <> "" Then

                ' LowerX and LargerX are log10 pressures. Radius falls as pressure rises, so
                ' MaxRadius comes from 10^LowerX and MinRadius from 10^LargerX; for example,
                ' CoefIFT 1 and LowerX 4 give MaxRadius 1e-4.
                Small_Pressure = QUARIDOR.VAR_InfoProperties(1).LowerX_Values_SI


                Large_Pressure = QUARIDOR.VAR_InfoProperties(1).LargerX_Values_SI
                ' A log bound of 0 or less (a pressure of 1 or less) or a zero coefficient sends
                ' the code to the fixed default radii.
                If Large_Pressure < 1.0E-30 Then GoTo Default_Ranges
                If Small_Pressure < 1.0E-30 Then GoTo Default_Ranges


                If QUARIDOR.Purcell.CoefIFT < 1.0E-30 Then GoTo Default_Ranges

                Maximum_Pressure = Math.Pow(10.0#, Small_Pressure)
                Minimum_Pressure = Math.Pow(10.0#, Large_Pressure)

				.MaxRadius_SI = .CoefIFT / Maximum_Pressure
				.MinRadius_SI = .CoefIFT / Minimum_Pressure
            End If

Mean_Radius:

            ' Determination of mean radius

            ' intrusion mercure
            .MeanRadius_Intrusion_SI = 0.0#
            ' extrusion mercure
            .MeanRadius_Extrusion_SI = 0.0#
            ' intrusion 2 mercure
            .MeanRadius_2ndIntrusion_SI = 0.0#

            ' **** Intrusion Mercure
            If .CurveType_Intrusion = True Then
                Indice = 14
                Delta = 0.0#
                ' The derivative is divided by the width of property 14's X range. A zero width
                ' leaves this curve's radius at 0.
                Vol_Add = QUARIDOR.VAR_InfoProperties(Indice).LargerX_Values_SI - QUARIDOR.VAR_InfoProperties(Indice).LowerX_Values_SI
                If Vol_Add < 0.0000000001 Then GoTo Extrusion_Mercure
                n = 200
                ' 200 samples step XAdim from 0 to 1 in 1/199 increments, converted back to log
                ' pressure and then to a radius via CoefIFT/P.
                For p = 1 To n

                    XAdim = (p - 1) / (n - 1)

                    Call Calcul_Analytical_Deriv(1, XAdim, Derivative, ok)

                    LogPressure = GEN_Calcul_XReal(XAdim)

                    Pressure = Math.Pow(10.0#, LogPressure)


                    ' A vanishing pressure would give an unbounded radius, so sampling stops
                    ' there.
                    If Pressure < 0.0000000001 Then Exit For

                    Radius = .CoefIFT / Pressure
                    XReal = Radius
                    YReal = Derivative / Vol_Add
                    ' Strict > keeps the first of equal peaks. If no derivative is positive, the
                    ' mean radius stays 0.
                    If YReal > Delta Then
                        Delta = YReal
                        .MeanRadius_Intrusion_SI = XReal
                    End If

                Next
            End If

Extrusion_Mercure:

            ' **** Extrusion Mercure
            If .CurveType_Extrusion = True Then
                ' Same scan as for intrusion, on property 15, storing the extrusion peak radius.
                Indice = 15
                Delta = 0.0#
                Vol_Add = QUARIDOR.VAR_InfoProperties(Indice).LargerX_Values_SI - QUARIDOR.VAR_InfoProperties(Indice).LowerX_Values_SI
                If Vol_Add < 0.0000000001 Then GoTo Intrusion_Mercure2
                n = 200
                For p = 1 To n

                    XAdim = (p - 1) / (n - 1)

                    Call Calcul_Analytical_Deriv(1, XAdim, Derivative, ok)

                    LogPressure = GEN_Calcul_XReal(XAdim)

                    Pressure = Math.Pow(10.0#, LogPressure)

                    If Pressure < 0.0000000001 Then Exit For

                    Radius = .CoefIFT / Pressure
                    XReal = Radius
                    YReal = Derivative / Vol_Add
                    If YReal > Delta Then
                        Delta = YReal
                        .MeanRadius_Extrusion_SI = XReal
                    End If

                Next

            End If

Intrusion_Mercure2:

            ' **** Intrusion Mercure 2

            If .CurveType_2ndIntrusion = True Then
                ' Same scan on property 16; when this method returns, Indice keeps the last index
                ' it was set to.
                Indice = 16

                Delta = 0.0#
                Vol_Add = QUARIDOR.VAR_InfoProperties(Indice).LargerX_Values_SI - QUARIDOR.VAR_InfoProperties(Indice).LowerX_Values_SI

                If Vol_Add < 0.0000000001 Then GoTo Suite
                n = 200
                For p = 1 To n

                    XAdim = (p - 1) / (n - 1)

                    Call Calcul_Analytical_Deriv(1, XAdim, Derivative, ok)

                    LogPressure = GEN_Calcul_XReal(XAdim)

                    Pressure = Math.Pow(10.0#, LogPressure)

                    If Pressure < 0.0000000001 Then Exit For

                    Radius = .CoefIFT / Pressure
                    XReal = Radius
                    YReal = Derivative / Vol_Add
                    If YReal > Delta Then
                        Delta = YReal
                        .MeanRadius_2ndIntrusion_SI = XReal
                    End If

                Next

            End If

Suite:

            ' **************************************** Porosity
            Porosity_Hold = QUARIDOR.Purcell.Porosity_SI

            ' DeltaV is the pore-volume span recorded in QUARIDOR.Purcell, which
            ' PUR_Initialisation sets from the peak injected volume.
            Dim DeltaV = QUARIDOR.Purcell.MaxPoreVolume_SI - QUARIDOR.Purcell.MinPoreVolume_SI
            ' With bulk density entered, total volume = mass / density. For example, 0.02 over
            ' 2000 gives 1e-5, and DeltaV 2e-6 then gives porosity 0.2.
            If CboType_RawData.SelectedIndex = 1 Then   ' By Entering the bulk density
                If .BulkDensity_SI < 0.0000000001 Then GoTo Suite2
                .TotalVolume_SI = .SampleMass_SI / .BulkDensity_SI
                .Porosity_SI = (DeltaV) / .TotalVolume_SI
            Else
                If .TotalVolume_SI < 0.0000000001 Then GoTo Suite2
                .Porosity_SI = (DeltaV) / .TotalVolume_SI
            End If

            ' The permeability porosity follows the new porosity when the flag is raised, or when
            ' porosity moved by more than 1e-10; the flag is cleared after one pass.
            If Flag_modif_Porosity = True Then
                .PUR_Perm_Porosity_SI = .Porosity_SI
            End If

            Flag_modif_Porosity = False

            If Math.Abs(Porosity_Hold - .Porosity_SI) > 0.0000000001 Then
                .PUR_Perm_Porosity_SI = .Porosity_SI
            End If

            Exit Sub

' Reached only through the jumps in the radius range step. After the default radii are set, the
' mean radius and porosity work still runs.
Default_Ranges:

            Purcell.MaxRadius_SI = 0.001
            Purcell.MinRadius_SI = 0.000000001
            GoTo Mean_Radius

        End With
' A zero density or total volume lands here and leaves porosity and Flag_modif_Porosity unchanged.
Suite2:

    End Sub



    ''' <summary>
    ''' Shows and activates whichever Purcell form Navigation marks as focused, but only if that
    ''' form is flagged visible. Any other focus value, including 43, does nothing.
    ''' </summary>
    Private Sub PUR_Focus()
        With QUARIDOR.Navigation
            Select Case (.Feuille_Focus)
                Case FORM_PUR_HOME
                    ' Flag_Initialization is raised only around Show and lowered before Activate.
                    If .Feuille_Visible(FORM_PUR_HOME) Then
                        QUARIDOR.Navigation.Flag_Initialization = True
                        Me.Show()
                        QUARIDOR.Navigation.Flag_Initialization = False
                        Me.Activate()
                    End If
                Case FORM_PUR_GRAPHTABLE_SELECTION

                    If .Feuille_Visible(FORM_PUR_GRAPHTABLE_SELECTION) Then
						Navigation.Flag_Initialization = True
                        frmPUR_GraphTable_Selection.Show()
                        QUARIDOR.Navigation.Flag_Initialization = False
                        frmPUR_GraphTable_Selection.Activate()
                    End If
                Case FORM_PUR_TYPE_OF_CURVE
                    If .Feuille_Visible(FORM_PUR_TYPE_OF_CURVE) Then
                        QUARIDOR.Navigation.Flag_Initialization = True
                        frmPUR_Type_Of_Curve.Show()
                        QUARIDOR.Navigation.Flag_Initialization = False
                        frmPUR_Type_Of_Curve.Activate()
                    End If

                Case FORM_PUR_PC
                    If .Feuille_Visible(FORM_PUR_PC) Then
                        QUARIDOR.Navigation.Flag_Initialization = True
                        frmPUR_Pc.Show()
                        QUARIDOR.Navigation.Flag_Initialization = False
                        frmPUR_Pc.Activate()
                    End If
                Case FORM_PUR_PERMEABILITY
                    If .Feuille_Visible(FORM_PUR_PERMEABILITY) Then
                        QUARIDOR.Navigation.Flag_Initialization = True
                        frmPUR_Permeability.Show()
                        QUARIDOR.Navigation.Flag_Initialization = False
                        frmPUR_Permeability.Activate()
                    End If
                Case 43
                    ' do nothing
            End Select
        End With
    End Sub

    ''' <summary>  debit fractionnel For R.E.V  </summary>
	Private Sub PUR_Fw(ByRef Fw As Double, ByRef Sat As Double, ByRef succes As Boolean)
		' Computes the reference fluid's fractional flow from Corey relative permeabilities. It
		' sets succes only when a result is produced.
		Dim i As Integer
		Dim Kr(0 To 1) As Double
		Dim Sw As Double

		On Error Resume Next

		succes = False

		With QUARIDOR.Purcell

			' A saturation outside the two Corey endpoints returns at once with succes False and
			' Fw unchanged.
			Select Case Sat
				Case Is > .Corey_EndPts_SI(1)
					Exit Sub
				Case Is < .Corey_EndPts_SI(0)
					Exit Sub
			End Select

            ' A zero or reversed endpoint span is replaced by 1, so the normalisation does not
            ' divide by zero.
            Dim DeltaSat = .Corey_EndPts_SI(1) - .Corey_EndPts_SI(0)
                If DeltaSat <= 0.0# Then DeltaSat = 1.0#

			For i = 0 To 1 Step 1
				Select Case i
					Case 0
                        ' Fluid 0 uses the normalised saturation and fluid 1 its complement; with
                        ' endpoints 0.2 and 0.8, Sat 0.5 gives 0.5 for each.
                        Sw = (Sat - .Corey_EndPts_SI(0)) / DeltaSat
                    Case 1
                        Sw = 1.0# - (Sat - .Corey_EndPts_SI(0)) / DeltaSat
				End Select

                ' Kr = Kmax × Sw^alpha; with Kmax 1 and alpha 2, a normalised 0.5 gives 0.25.
                Kr(i) = .Corey_Kmax(i) * (Sw ^ .Corey_Alpha(i))
            Next

            ' Fw = mobility of fluid 0 / total mobility. For example, Kr 0.25 each with
            ' viscosities 1e-3 and 2e-3 gives 250/(250+125) ≈ 0.667.
            If RefFluid.Viscosity_SI * NonRefFluid.Viscosity_SI > 0.0# Then
                Fw = (Kr(0) / RefFluid.Viscosity_SI + Kr(1) / NonRefFluid.Viscosity_SI)
                Fw = (Kr(0) / RefFluid.Viscosity_SI) / Fw

                succes = True
            End If
        End With
    End Sub


    ''' <summary>
    ''' Splits raw table 2 (pressure, volume) into intrusion and extrusion point ranges and sets
    ''' MaxPoreVolume_SI. It then builds table 1 (log10 pressure vs volume) and table 11 (volume vs
    ''' pressure), loads their edit points and assigns default fit types.
    ''' </summary>
    Private Sub PUR_Initialisation()
        On Error GoTo err_

        Dim i As Integer
        Dim NbPoi As Integer
		Dim PVP As Double

        PVP = 0.0#
        With QUARIDOR.Purcell
            .FirstPoint_Intrusion = 0
            .LastPoint_Intrusion = 0
            .FirstPoint_Extrusion = 0
            .LastPoint_Extrusion = 0
            .FirstPoint_2ndIntrusion = 0
            .LastPoint_2ndIntrusion = 0

            .Withdrawal = False
            .CurveType_Intrusion = False
            .CurveType_Extrusion = False
            .CurveType_2ndIntrusion = False
            ' In APIV mode the injection end point is given; otherwise it is the index of the
            ' largest volume, and >= makes the last of equal maxima win.
            If .APIV = True Then ' APIV
                .NbPoints_Injection = .APIV_LastPoint_Intrusion
                PVP = QUARIDOR.VAR_DataPoints(2).Values_SI(2, .NbPoints_Injection)

            Else
                For i = 1 To QUARIDOR.VAR_DataPoints(2).NbPoints

                    If QUARIDOR.VAR_DataPoints(2).Values_SI(2, i) >= PVP Then
                        PVP = QUARIDOR.VAR_DataPoints(2).Values_SI(2, i)
                        .NbPoints_Injection = i
                    End If
                Next
            End If

            .MaxPoreVolume_SI = PVP

            .NbPoints_Total = QUARIDOR.VAR_DataPoints(2).NbPoints
            ' Any point after the injection end means volume was withdrawn, which later marks an
            ' extrusion curve.
            If .NbPoints_Injection < QUARIDOR.VAR_DataPoints(2).NbPoints Then
                .Withdrawal = True
            Else
                .Withdrawal = False
            End If

            ' An empty table returns with every curve type off and all point ranges at 0.
            If QUARIDOR.VAR_DataPoints(2).NbPoints = 0 Then Exit Sub

            .CurveType_Intrusion = True

			' A zero or negative pressure stops initialisation after a message, before tables 1
			' and 11 are rebuilt; the intrusion curve type is already on at that point.
			For i = 1 To QUARIDOR.VAR_DataPoints(2).NbPoints
                If QUARIDOR.VAR_DataPoints(2).Values_SI(1, i) < 1.0E-100 Then
                    MsgBox(" error: you must remove null or negative pressures number " & i)
                    Exit Sub
                End If

            Next


            .FirstPoint_Intrusion = 1
            .LastPoint_Intrusion = QUARIDOR.VAR_DataPoints(2).NbPoints
            .FirstPoint_Extrusion = 0
            .LastPoint_Extrusion = 0
            .FirstPoint_2ndIntrusion = 0
            .LastPoint_2ndIntrusion = 0

            ' Extrusion runs from the point after the injection end to the last point; the second
            ' intrusion is never set here.
            If .Withdrawal = True Then
                .LastPoint_Intrusion = .NbPoints_Injection

                .CurveType_Extrusion = True
                .FirstPoint_Extrusion = .NbPoints_Injection + 1
                .LastPoint_Extrusion = QUARIDOR.VAR_DataPoints(2).NbPoints
            Else
                .CurveType_Extrusion = False
            End If

            ReDim QUARIDOR.VAR_DataPoints(1).Values_SI(3, 1)
            ReDim QUARIDOR.VAR_DataPoints(11).Values_SI(3, 1)

            NbPoi = 0

            ' log10 needs a positive pressure, so table 1 takes only points above 1e-30.
            For i = 1 To QUARIDOR.VAR_DataPoints(2).NbPoints
                If QUARIDOR.VAR_DataPoints(2).Values_SI(1, i) > 1.0E-30 Then
                    NbPoi = NbPoi + 1
                    ReDim Preserve QUARIDOR.VAR_DataPoints(1).Values_SI(3, NbPoi)
                    QUARIDOR.VAR_DataPoints(1).Values_SI(1, NbPoi) = Math.Log(QUARIDOR.VAR_DataPoints(2).Values_SI(1, i)) / Math.Log(10.0#)

                    QUARIDOR.VAR_DataPoints(1).Values_SI(2, NbPoi) = QUARIDOR.VAR_DataPoints(2).Values_SI(2, i)

                    QUARIDOR.VAR_DataPoints(1).Values_SI(3, NbPoi) = 1.0#

                    QUARIDOR.VAR_DataPoints(1).NbPoints = NbPoi
                End If
            Next

            NbPoi = 0

            ' Table 11 keeps every point with the two columns swapped, so volume becomes X.
            For i = 1 To QUARIDOR.VAR_DataPoints(2).NbPoints
                NbPoi = NbPoi + 1

                ReDim Preserve QUARIDOR.VAR_DataPoints(11).Values_SI(3, NbPoi)
                QUARIDOR.VAR_DataPoints(11).Values_SI(1, NbPoi) = QUARIDOR.VAR_DataPoints(2).Values_SI(2, i)

                QUARIDOR.VAR_DataPoints(11).Values_SI(2, NbPoi) = QUARIDOR.VAR_DataPoints(2).Values_SI(1, i)
                QUARIDOR.VAR_DataPoints(11).Values_SI(3, NbPoi) = 1.0#

                QUARIDOR.VAR_DataPoints(11).NbPoints = NbPoi
            Next

            ' QUARIDOR.Indice picks which table GEN_DataPoints_to_EditPoints loads. Tables 1 and
            ' 11 and property 15 are always reset to "linear", table 2 only when blank, and Indice
            ' is left at 15.
            QUARIDOR.Indice = 1
            GEN_DataPoints_to_EditPoints()

            QUARIDOR.VAR_InfoProperties(QUARIDOR.Indice).Analytical_Type = "linear"


            QUARIDOR.Indice = 2
            GEN_DataPoints_to_EditPoints()

            If QUARIDOR.VAR_InfoProperties(QUARIDOR.Indice).Analytical_Type = "" Then
                QUARIDOR.VAR_InfoProperties(QUARIDOR.Indice).Analytical_Type = "linear"
            End If

            QUARIDOR.Indice = 11
            GEN_DataPoints_to_EditPoints()

            QUARIDOR.VAR_InfoProperties(QUARIDOR.Indice).Analytical_Type = "linear"

            QUARIDOR.Indice = 15
            QUARIDOR.VAR_InfoProperties(QUARIDOR.Indice).Analytical_Type = "linear"


        End With
        Exit Sub

' Error 32755 ends silently; 53 (file not found) and 13 (type mismatch) get their own messages,
' and any other error gets a generic one naming the project.
err_:
        If Err.Number = 32755 Then Exit Sub

        Select Case Err.Number
            Case 53
                MsgBox("cannot open: " & GEN_Info.NomProjetShort)
            Case 13
                MsgBox("non compatible format ")
            Case Else
                MsgBox("problem with file " & GEN_Info.NomProjetShort)
        End Select
    End Sub

End Class
