' Option Compare Text makes every string test here case-insensitive, so "Density", "CALCULATE" and
' "nocorrection" match their lower-case forms. The form fills its input controls from the shared
' Cuttings record by converting SI values into the unit each combo shows. It also builds graph
' point arrays from experimental, analytical and simulation data. It computes derived cutting
' quantities, and it chains data slots: pressures in VAR_DataPoints(3) become volumes in slot 4,
' and those become dissolution-corrected volumes in slot 1 before CUT_Moteur runs. The global
' Indice selects the slot most routines read or write, so it is set just before each call that
' depends on it.
Option Compare Text

Imports System.Windows.Forms

Partial Friend Class frmDarcyLog_Home
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each quantity follows the same steps: fill the unit combo, default an empty unit and write
    ''' it back into Cuttings, show the unit, then display SI value divided by Factor_Unit using the
    ''' stored format string. For example, an SI value of 50 with a factor of 2 displays as 25.
    ''' </summary>
    Public Sub Actualise_Frames()

        'do not execute dependent subs
        Navigation.Flag_ActualiseFrames = True

        Dim i As Integer 'dummy variable

        With Cuttings        'general info
            Dim Factor As Double
            txtSample_Name.Text = GEN_Info.SampleName 'coming from GSS2D

            ' The default is written back into Fluid, so the record itself keeps "G99" after this
            ' refresh.
            If Fluid.Type_Liquid = "" Then Fluid.Type_Liquid = "G99"
            txtLiquid.Text = Fluid.Type_Liquid 'coming from GSS2D

            ' A VB True is -1, so negating a Boolean gives 1 (Checked) or 0 (Unchecked); the same
            ' idiom drives every check box below.
            Check_Database.CheckState = -GEN_Info.DTB_Activated

            'Permanent Info
            Check_NoPerm.CheckState = -Cuttings.NoPerm

            'input Data - Step 1
            Call GEN_Combo_Unit(cboUnit_Pyc_GrainDensity, "density")
            If .Pyc_GrainDensity_U = "" Then .Pyc_GrainDensity_U = "g/cm3"
            cboUnit_Pyc_GrainDensity.Text = .Pyc_GrainDensity_U
            'update
            Factor = .Pyc_GrainDensity_SI / Factor_Unit("density", .Pyc_GrainDensity_U)
            ' The format string used for the text is also kept on the control's
            ' AccessibleDescription, so each box carries the pattern its number was written with.
            txtPyc_GrainDensity.Text = Format(Factor, .Pyc_GrainDensity_F)
            txtPyc_GrainDensity.AccessibleDescription = .Pyc_GrainDensity_F

            Call GEN_Combo_Unit(cboUnit_Pyc_Porosity, "porosity")
            ' A unit of "0.00", like an empty one, is replaced by "frac." so the Factor_Unit
            ' lookup below receives a porosity unit name.
            If .Pyc_Porosity_U = "0.00" Then .Pyc_Porosity_U = "frac."
            If .Pyc_Porosity_U = "" Then .Pyc_Porosity_U = "frac."
            cboUnit_Pyc_Porosity.Text = .Pyc_Porosity_U
            'update
            Factor = .Pyc_Porosity_SI / Factor_Unit("porosity", .Pyc_Porosity_U)
            txtPyc_Porosity.Text = Format(Factor, .Pyc_Porosity_F)
            txtPyc_Porosity.AccessibleDescription = .Pyc_Porosity_F

            Call GEN_Combo_Unit(cboUnit_K_Weight, "mass")
            If .K_Weight_U = "" Then .K_Weight_U = "g"
            cboUnit_K_Weight.Text = .K_Weight_U
            'update
            Factor = .K_Weight_SI / Factor_Unit("mass", .K_Weight_U)
            txtK_Weight.Text = Format(Factor, .K_Weight_F)
            txtK_Weight.AccessibleDescription = .K_Weight_F

            Call GEN_Combo_Unit(cboUnit_K_PoreVolume, "volume")
            If .K_PoreVolume_U = "" Then .K_PoreVolume_U = "cm3"
            cboUnit_K_PoreVolume.Text = .K_PoreVolume_U
            'update
            Factor = .K_PoreVolume_SI / Factor_Unit("volume", .K_PoreVolume_U)
            txtK_poreVolume.Text = Format(Factor, .K_PoreVolume_F)
            txtK_poreVolume.AccessibleDescription = .K_PoreVolume_F

            'input Data - Step 2
            'cuttings description
            .Diameter_Min_F = "0.0"
            ' These four format strings are set to one decimal on every refresh, overriding
            ' whatever was stored, before the diameters and outside-container volumes are
            ' formatted.
            .Diameter_Max_F = "0.0"
            .VG_HorsCuttings_Initial_F = "0.0"
            .VG_HorsCuttings_Final_F = "0.0"

            Call GEN_Combo_Unit(cboUnit_Diameter, "length")
            If .Diameter_U = "" Then .Diameter_U = "mm"
            cboUnit_Diameter.Text = .Diameter_U
            'update
            Factor = .Diameter_Min_SI / Factor_Unit("length", .Diameter_U)
            txtDiameter_Min.Text = Format(Factor, .Diameter_Min_F)
            txtDiameter_Min.AccessibleDescription = .Diameter_Min_F
            'update
            Factor = .Diameter_Max_SI / Factor_Unit("length", .Diameter_U)
            txtDiameter_Max.Text = Format(Factor, .Diameter_Max_F)
            txtDiameter_Max.AccessibleDescription = .Diameter_Max_F

            'fluid viscosity
            Call GEN_Combo_Unit(cboUnit_Viscosity, "viscosity")
            If .Viscosity_U = "" Then .Viscosity_U = "cP"
            cboUnit_Viscosity.Text = .Viscosity_U
            'update 
            Factor = .Viscosity_SI / Factor_Unit("viscosity", .Viscosity_U)
            txtViscosity.Text = Format(Factor, .Viscosity_F)
            txtViscosity.AccessibleDescription = .Viscosity_F
            checkCalc_Viscosity.CheckState = -.Calc_Viscosity

            'fluid temperature
            Call GEN_Combo_Unit(cboUnit_temperature, "temperature")
            If .Temperature_U = "" Then .Temperature_U = "Celsius"
            cboUnit_temperature.Text = .Temperature_U
            'update 
            Factor = .Temperature_SI / Factor_Unit("temperature", .Temperature_U)
            ' Temperature also needs an offset: after dividing by the factor, the unit's shift is
            ' subtracted. With a factor of 2 and a shift of 10, an SI value of 50 shows as 15.
            Factor -= Shift_Unit("temperature", .Temperature_U, 0)
            txtTemperature.Text = Format(Factor, .Temperature_F)
            txtTemperature.AccessibleDescription = .Temperature_F

            Call GEN_Combo_Unit(cboUnit_Duration, "time")
            If .Duration_U = "" Then .Duration_U = "s"
            cboUnit_Duration.Text = .Duration_U
            'update 
            Factor = .Duration_SI / Factor_Unit("time", .Duration_U)
            txtDuration.Text = Format(Factor, .Duration_F)
            txtDuration.AccessibleDescription = .Duration_F

            ' The cuttings count has no unit, so it is formatted directly without any conversion.
            Factor = .NbCuttings
            txtNbCuttings.Text = Format(Factor, .NbCuttings_F)
            txtNbCuttings.AccessibleDescription = .NbCuttings_F

            ' Both options are cleared first, so a Calc_NbCuttings value other than "density" or
            ' "count" leaves neither selected.
            optionNbCuttings_Density.Checked = False
            optionNbCuttings_Count.Checked = False
            If .Calc_NbCuttings = "density" Then optionNbCuttings_Density.Checked = True
            If .Calc_NbCuttings = "count" Then optionNbCuttings_Count.Checked = True
            txtRemove_n.Text = Format(.Remove_N, "0")

            '*volume collected outside containers
            Call GEN_Combo_Unit(cboUnit_VG_HorsCuttings, "volume_sans_VP")
            ' The combo is filled from the "volume_sans_VP" list, but the conversions below use
            ' the "volume" factors with the chosen unit.
            If .VG_HorsCuttings_U = "" Then .VG_HorsCuttings_U = "cm3"
            cboUnit_VG_HorsCuttings.Text = .VG_HorsCuttings_U
            'update 
            Factor = .VG_HorsCuttings_Initial_SI / Factor_Unit("volume", .VG_HorsCuttings_U)
            txtVG_HorsCuttings_Initial.Text = Format(Factor, .VG_HorsCuttings_Initial_F)
            txtVG_HorsCuttings_Initial.AccessibleDescription = .VG_HorsCuttings_Initial_F
            Factor = .VG_HorsCuttings_Final_SI / Factor_Unit("volume", .VG_HorsCuttings_U)
            txtVG_HorsCuttings_Final.Text = Format(Factor, .VG_HorsCuttings_Final_F)
            txtVG_HorsCuttings_Final.AccessibleDescription = .VG_HorsCuttings_Final_F
            checkVG_HorsCuttings_Fit.CheckState = -.VG_HorsCuttings_Fit

            'bulk permeability
            Call GEN_Combo_Unit(cboUnit_Permeability, "permeability")
            If .K_U = "" Then .K_U = "mdarcy"
            cboUnit_Permeability.Text = .K_U
            'update 
            Factor = .K_Initial_SI / Factor_Unit("permeability", .K_U)
            txtK_Initial.Text = Format(Factor, .K_Initial_F)
            txtK_Initial.AccessibleDescription = .K_Initial_F
            Factor = .K_Final_SI / Factor_Unit("permeability", .K_U)
            txtK_Final.Text = Format(Factor, .K_Final_F)
            txtK_Final.AccessibleDescription = .K_Final_F
            checkK_Fit.CheckState = -.K_Fit

            'saturation
            Call GEN_Combo_Unit(cboUnit_Sg0, "porosity")
            If .Sg0_U = "0.00" Then .Sg0_U = "frac."
            If .Sg0_U = "" Then .Sg0_U = "frac."
            cboUnit_Sg0.Text = .Sg0_U
            'update 
            Factor = .Sg0_Initial_SI / Factor_Unit("porosity", .Sg0_U)
            txtSg0_Initial.Text = Format(Factor, .Sg0_Initial_F)
            txtSg0_Initial.AccessibleDescription = .Sg0_Initial_F
            Factor = .Sg0_Final_SI / Factor_Unit("porosity", .Sg0_U)
            txtSg0_Final.Text = Format(Factor, .Sg0_Final_F)
            txtSg0_Final.AccessibleDescription = .Sg0_Final_F
            checkSg0_Fit.CheckState = -.Sg0_Fit

            ' The convergence box mirrors whether the XY graph in slot 4 is visible.
            checkConvergence.CheckState = -VAR_DisplayGraph_XY(4).Visible
            '*Cout analytique
            Factor = .Cout
            txtCout.Text = Format(Factor, .Cout_F)
            txtCout.AccessibleDescription = .Cout_F

        End With

        Navigation.Flag_ActualiseFrames = False
    End Sub

    ''' <summary>
    ''' Builds graph slot 8 from the optimisation history: point i has x = step number i, y =
    ''' Ecart(i) and code 1. With zero steps it leaves the cleared graph with no points and skips
    ''' the Ref/NonRef copies. Indice stays at 8 afterwards.
    ''' </summary>
    Public Sub CUT_Calcul_GraphData_Optim()

        Indice = 8 'need to be implemented in case of multiple graphs

        Call GEN_Efface_GraphData()
        With VAR_GraphData(Indice)
            Dim N As Integer = GEN_Optim_Function.NbSteps
            .EditPoints_NbPoints = N
            If N = 0 Then Exit Sub
            .EditPoints_NbPoints = N
            ' The first dimension holds x, y and code in indices 1 to 3, and points run from 1 to
            ' N; index 0 of each dimension is unused.
            ReDim .EditPoints_Value(3, N)
            Dim i As Integer
            For i = 1 To N
                .EditPoints_Value(1, i) = i
                .EditPoints_Value(2, i) = GEN_Optim_Function.Ecart(i)
                .EditPoints_Value(3, i) = 1.0
            Next i
            ' The finished data is stored via Clone into both the reference and non-reference
            ' slots for this graph.
            VAR_GraphData_Ref(Indice) = VAR_GraphData(Indice).Clone
            VAR_GraphData_NonRef(Indice) = VAR_GraphData(Indice).Clone
        End With

    End Sub

    Public Sub CUT_Calcul_GraphData_XY()
        'send variables X and Y into Edit and Table Points arrays, to prepare the graph display
        'uses both DataPoints and graph properties - must be used after intermediate calculations

        Dim Factor_x, Factor_y As Double
        Dim Shift_X, Shift_Y As Double
        Dim NewX, NewY As Double
        Dim MinX, MaxX As Double
        Dim Test_value As Boolean
        Dim Min_Xadim, Delta_Xadim As Double
        Dim N_Adim As Integer
        Dim x_adim As Double
        Dim Index_Graph As Integer
        Dim TabX_Simulation() As Double
        Dim TabY_Simulation() As Double

        'misc local variables
        Dim NbPoints As Integer
        Dim i As Integer
        Dim CurrentX, CurrentY As Double
        Dim ErrorSource As String = ""
        Dim Anal As Double 'analytical value

        'test 1 - if graph is not active, there is no need to have the graphic data (goal of this subroutine)
        If Indice = 0 Then Exit Sub

        ' Any runtime error jumps straight to the save step, so whatever points were built so far
        ' are still stored as Ref and NonRef.
        On Error GoTo Check_Indice_2

        'let's gather some information
        Test_value = True
        ' The graph index is kept locally because Indice is reassigned inside the analytical loop;
        ' it is restored from here before saving.
        Index_Graph = Indice

        With VAR_InfoGraph_XY(Index_Graph)
            ErrorSource = "error in unit factor - CUT_Calcul_GraphData_XY"
            ' Factors at or below 1e-30 would make the divisions below blow up, so they are
            ' reported and replaced by 1. Displayed values are SI / factor - shift; for example,
            ' 0.002 with factor 0.001 and shift 0 gives 2.
            If .UnitXFactor > 1.0E-30 Then
                Factor_x = .UnitXFactor
            Else
                MsgBox(ErrorSource)
                Factor_x = 1.0
            End If

            If .UnitYFactor > 1.0E-30 Then
                Factor_y = .UnitYFactor
            Else
                MsgBox(ErrorSource)
                Factor_y = 1.0
            End If
            Shift_X = .UnitXshift
            Shift_Y = .UnitYshift
        End With
        Call GEN_Efface_GraphData()

        'initial data for D-Y curve
        With VAR_DisplayGraph_XY(Index_Graph)
            ' With AutoX on, MinX and MaxX stay 0 here and are only set later in the analytical
            ' section.
            If Not .AutoX Then
                MinX = .MinX_SI
                MaxX = .MaxX_SI
            End If
        End With

        'graphic data
        With VAR_GraphData(Index_Graph)
            NbPoints = VAR_DataPoints(Index_Graph).NbPoints
            If NbPoints = 0 Then
                GoTo Check_Analytical
            End If

            'experimental data
            .EditPoints_NbPoints = 0
            ' ReDim Preserve can only resize the last dimension, so points are indexed on the
            ' second dimension and the array grows by one column per accepted point.
            ReDim .EditPoints_Value(3, 1)
            For i = 1 To NbPoints
                CurrentX = VAR_DataPoints(Index_Graph).Values_SI(1, i)
                CurrentY = VAR_DataPoints(Index_Graph).Values_SI(2, i)
                If VAR_DisplayGraph_XY(Index_Graph).AutoX = False Then
                    ' The window test is applied to the SI values before conversion, because
                    ' MinX_SI and MaxX_SI are in SI units too.
                    If CurrentX < MinX Or CurrentX > MaxX Then
                        GoTo CheckIndex
                    End If
                End If
                Test_value = False
                .EditPoints_NbPoints = .EditPoints_NbPoints + 1
                ReDim Preserve .EditPoints_Value(3, .EditPoints_NbPoints)
                NewX = VAR_DataPoints(Index_Graph).Values_SI(1, i) / Factor_x - Shift_X
                NewY = VAR_DataPoints(Index_Graph).Values_SI(2, i) / Factor_y - Shift_Y
                .EditPoints_Value(1, .EditPoints_NbPoints) = NewX
                .EditPoints_Value(2, .EditPoints_NbPoints) = NewY
                .EditPoints_Value(3, .EditPoints_NbPoints) = 1.0
CheckIndex:
            Next i

Check_Analytical:
            'analytical data
            'is there a theoretical model?
            If VAR_InfoProperties(Index_Graph).Analytical_Type = "" Then
                GoTo CheckType1
            End If

            ' The model curve spans the data extent when AutoX is on and the user's display window
            ' otherwise.
            If VAR_DisplayGraph_XY(Index_Graph).AutoX Then
                MinX = VAR_InfoProperties(Index_Graph).LowerX_Values_SI
                MaxX = VAR_InfoProperties(Index_Graph).LargerX_Values_SI
            Else
                MinX = VAR_DisplayGraph_XY(Index_Graph).MinX_SI
                MaxX = VAR_DisplayGraph_XY(Index_Graph).MaxX_SI
            End If
            Delta_Xadim = MaxX - MinX
            ' A zero or negative span skips the curve and also avoids dividing by a zero range.
            If Delta_Xadim < 1.0E-30 Then
                GoTo CheckType1
            End If
            N_Adim = VAR_DisplayGraph_XY(Index_Graph).Analytical_NbPoints
            ' Zero requested points means the default of 99.
            If N_Adim = 0 Then N_Adim = 99
            ReDim .Analytical_Value(3, 1)
            .Analytical_NbPoints = 0
            For i = 1 To N_Adim
                ' Points are evenly spaced from MinX to MaxX inclusive. With MinX 0, MaxX 10 and
                ' 99 points, the step is 10/98 ≈ 0.102, so the first x is 0 and the last is 10.
                x_adim = MinX + (i - 1) * (MaxX - MinX) / (N_Adim - 1)
                ' Indice is set back to this graph before each call, because the code works
                ' through the global rather than a parameter.
                Indice = Index_Graph
                Min_Xadim = GEN_Calcul_XAdim(x_adim)
                ' Only normalised positions within [0, 1] are evaluated; any other value drops
                ' that point.
                If Min_Xadim < 0 Or Min_Xadim > 1.0 Then GoTo Next_N 'error: +/-  INFINITY
                Calcul_Analytical(Min_Xadim, Anal, Test_value)
                If Not Test_value Then GoTo Next_N
                NewY = Anal
                Test_value = False
                .Analytical_NbPoints = .Analytical_NbPoints + 1
                ReDim Preserve .Analytical_Value(3, .Analytical_NbPoints)
                ' x comes from the SI sample position and y from the model value, and both go
                ' through the same factor and shift as the experimental points.
                .Analytical_Value(1, .Analytical_NbPoints) = x_adim / Factor_x - Shift_X
                .Analytical_Value(2, .Analytical_NbPoints) = NewY / Factor_y - Shift_Y
                .Analytical_Value(3, .Analytical_NbPoints) = 1.0
Next_N:
            Next i
CheckType1:

' Simulation curves exist only for graph 1, taken from Cuttings.Result_Time and Result_Volume;
' every other graph gets zero simulation points.
Check_Indice_1: 'simulation data
            If Index_Graph <> 1 Then
                .Simulation_NbPoints = 0
                GoTo Check_Indice_2
            End If
            NbPoints = Cuttings.Result_Nb
            If NbPoints = 0 Then GoTo Check_Indice_1_exit
            .Simulation_NbPoints = 0
            For i = 1 To NbPoints
                CurrentX = Cuttings.Result_Time(i)
                CurrentY = Cuttings.Result_Volume(i)
                If VAR_DisplayGraph_XY(Index_Graph).AutoX = False Then
                    ' When AutoX is off, the window here is the display range, the same as for the
                    ' experimental points.
                    If CurrentX < MinX Or CurrentX > MaxX Then
                        GoTo Check_Indice_1_NextIndex
                    End If
                End If
                Test_value = False
                .Simulation_NbPoints = .Simulation_NbPoints + 1
                ' The converted values go into growable 1-D buffers first, because the final
                ' arrays are shaped (point, 1) with the point on the first dimension, which ReDim
                ' Preserve cannot grow.
                ReDim Preserve TabX_Simulation(.Simulation_NbPoints)
                ReDim Preserve TabY_Simulation(.Simulation_NbPoints)
                CurrentX = Cuttings.Result_Time(i)
                TabX_Simulation(.Simulation_NbPoints) = CurrentX / Factor_x - Shift_X
                CurrentY = Cuttings.Result_Volume(i)
                TabY_Simulation(.Simulation_NbPoints) = CurrentY / Factor_y - Shift_Y
Check_Indice_1_NextIndex:
            Next i

            If .Simulation_NbPoints = 0 Then GoTo Check_Indice_1_exit

            'copy teepanel data into graph data
            ReDim .Simulation_Value_X(.Simulation_NbPoints, 1)
            ReDim .Simulation_Value_Y(.Simulation_NbPoints, 1)
            ReDim .Simulation_Value_Code(.Simulation_NbPoints, 1)

            For i = 1 To .Simulation_NbPoints
                .Simulation_Value_X(i, 1) = TabX_Simulation(i)
                .Simulation_Value_Y(i, 1) = TabY_Simulation(i)
                .Simulation_Value_Code(i, 1) = 1
            Next i

            GoTo Check_Indice_2

' Flow falls through to the save step on every path, including the error jump.
Check_Indice_1_exit:
            'initialize data
        End With

Check_Indice_2:

        'save graphic data - in reference and non reference state
        Indice = Index_Graph
        ' Both copies are refreshed from the same finished data, so reference and non-reference
        ' views start identical.
        VAR_GraphData_Ref(Indice) = VAR_GraphData(Indice).Clone
        VAR_GraphData_NonRef(Indice) = VAR_GraphData(Indice).Clone

    End Sub

    ''' <summary>
    ''' The count is total sample mass divided by one cutting's mass. That mass is a sphere volume
    ''' (12.566… is 4π, so 4πr³/3) times solid fraction times grain density. For r = 0.001, porosity
    ''' 0.2, grain density 2650 and weight 0.01, the volume is ≈ 4.19e-9, the mass ≈ 8.88e-6 and the
    ''' count ≈ 1126.
    ''' </summary>
    Private Sub CUT_Calcul_NbCuttings_Density()

        'purpose: recalculate number of cuttings based on average density

        Dim volume As Double
        Dim Cutting_Mass As Double
        Dim NbCuttings As Double

        With Cuttings
            volume = 12.56637061435916 * .Radius_SI * .Radius_SI * .Radius_SI / 3
            ' A radius of zero, as from CUT_Calcul_Radius with zero diameters, gives a count of 0
            ' instead of a division by zero.
            If volume < 1.0E-30 Then
                .NbCuttings = 0
                Exit Sub
            End If
            Cutting_Mass = volume * (1 - .Pyc_Porosity_SI) * .Pyc_GrainDensity_SI
            ' A porosity of 1 or a zero grain density gives zero mass, so the count is set to 0.
            If Cutting_Mass > 1.0E-30 Then
                NbCuttings = .K_Weight_SI / Cutting_Mass
                .NbCuttings = NbCuttings
            Else
                .NbCuttings = 0
            End If
        End With

    End Sub

    ''' <summary>
    ''' Radii are assumed uniformly spread between the two half-diameters; 0.25(a+b)(a²+b²) is the
    ''' mean of r³ over [a, b], and its cube root gives the equivalent radius. Diameters 1 and 3
    ''' give radii 0.5 and 1.5, a mean of 1.25 and a radius ≈ 1.077; equal diameters d give exactly
    ''' d/2.
    ''' </summary>
    Private Sub CUT_Calcul_Radius()

        'calcule the radius for a given distribution of diam (user choice)

        Dim Dmin, Dmax As Double
        Dim Delta As Double
        Dim VolumeMoyen As Double

        With Cuttings
            Dmin = 0.5 * .Diameter_Min_SI
            Dmax = 0.5 * .Diameter_Max_SI
            VolumeMoyen = 0.25 * (Dmax + Dmin) * (Dmax * Dmax + Dmin * Dmin)
            .Radius_SI = VolumeMoyen ^ (1 / 3)
        End With

    End Sub

    ''' <summary>
    ''' Turns the experimental volumes in slot 4 into dissolution-corrected volumes in slot 1, fits
    ''' them linearly, shows graph 1 and runs CUT_Moteur. At least 10 points are required. The
    ''' "nocorrection" mode forces C to 0, "calculate" derives C, and any other mode keeps the
    ''' stored CorDiss_C_SI.
    ''' </summary>
    Public Sub CUT_Calcul_Volume_Corrige()

        Dim i As Integer
        Dim N As Integer
        Dim x As Double
        Dim T1, T2 As Double
        Dim F1, F2, dT As Double
        Dim Inter As Double 'Integral value
        Dim Inter_dT As Double 'Current difference
        Dim N_Adim As Double
        Dim Test As Boolean = False
        Dim F_Adim As Double
        Dim Message As String

        On Error GoTo ProcedureError

        'misc local variables
        With Cuttings

            N = VAR_DataPoints(4).NbPoints
            If N = 0 Then
                Message = "error: experimental volume is not defined. "
                MsgBox(Message)
                Exit Sub
            End If
            If N < 10 Then
                Message = "error: not enough data points "
                MsgBox(Message)
                Exit Sub
            End If
            If .CorDiss_Correction = "calculate" Then
                Message = "error: times t1 and t2 for dissolution correction are not correctly defined (t1<t2) and within experimental interval"
                ' T2 must exceed T1 by at least 0.01, and only T2 is compared against the last
                ' experimental time.
                If .CorDiss_T2_SI - .CorDiss_T1_SI < 0.01 Then
                    Message = "error: times t1 and t2 for dissolution correction are not correctly defined (t1<t2) "
                    MsgBox(Message)
                    Exit Sub
                ElseIf .CorDiss_T2_SI > VAR_DataPoints(4).Values_SI(1, N) Then
                    Message = "error: times t1 and t2 for dissolution correction are not within experimental interval"
                    MsgBox(Message)
                    Exit Sub
                End If
            End If

            If .CorDiss_Correction = "nocorrection" Then
                .CorDiss_C_SI = 0
            Else
                If .CorDiss_Correction = "calculate" Then

                    'first calculate function F(t1) and F(t2)
                    T1 = .CorDiss_T1_SI
                    T2 = .CorDiss_T2_SI
                    ' Indice must be 4 so the two model evaluations use the slot 4 curve.
                    Indice = 4
                    N_Adim = GEN_Calcul_XAdim(T1)
                    Call Calcul_Analytical(N_Adim, x, Test)
                    F1 = x
                    N_Adim = GEN_Calcul_XAdim(T2)
                    Call Calcul_Analytical(N_Adim, x, Test)
                    F2 = x

                    'then calculate C
                    If Math.Abs(F2 - F1) > 1.0E-30 Then
                        ' C is the relative growth rate between t1 and t2, using the mean of F1
                        ' and F2. F1 = 1, F2 = 1.2, T1 = 100 and T2 = 200 give 2·0.2/(2.2·100) ≈
                        ' 0.00182.
                        .CorDiss_C_SI = 2 * (F2 - F1) / ((F2 + F1) * (T2 - T1))
                    Else
                        .CorDiss_C_SI = 0
                    End If
                End If

            End If

            'now deduce calculated points
            N = VAR_DataPoints(4).NbPoints

            VAR_DataPoints(1).NbPoints = N
            ReDim VAR_DataPoints(1).Values_SI(3, N)
            ' The first point is copied unchanged; every later volume has the running integral of
            ' C·V·dt subtracted, with each step using the value at its right end.
            i = 1
            VAR_DataPoints(1).Values_SI(1, i) = VAR_DataPoints(4).Values_SI(1, i)
            VAR_DataPoints(1).Values_SI(2, i) = VAR_DataPoints(4).Values_SI(2, i)
            VAR_DataPoints(1).Values_SI(3, i) = VAR_DataPoints(4).Values_SI(3, i)
            Inter = 0
            For i = 2 To N
                VAR_DataPoints(1).Values_SI(1, i) = VAR_DataPoints(4).Values_SI(1, i)
                Inter_dT = (VAR_DataPoints(4).Values_SI(1, i) - VAR_DataPoints(4).Values_SI(1, i - 1))
                F_Adim = VAR_DataPoints(4).Values_SI(2, i)
                ' With C = 0.001, times 0, 10, 20 and volumes 0, 5, 8, the integral becomes 0.05
                ' and then 0.13, giving corrected volumes 0, 4.95 and 7.87.
                Inter = Inter + .CorDiss_C_SI * F_Adim * Inter_dT
                VAR_DataPoints(1).Values_SI(2, i) = F_Adim - Inter
                VAR_DataPoints(1).Values_SI(3, i) = VAR_DataPoints(4).Values_SI(3, i)
            Next i

            'resulting graph data
            Indice = 1
            ' These calls follow Indice, which was set to 1 just before, so they refresh and fit
            ' the corrected data rather than the raw slot 4 data.
            Call DataPoints_MinMax() 'refresh min/max data
            Call GEN_DataPoints_to_EditPoints() 'copy Datapoints into edit/table data
            'graph analytical info
            VAR_InfoProperties(Indice).Analytical_Type = "linear"
            Call GEN_CalculFit_Linear()
            VAR_DisplayGraph_XY(1).Visible = True 'make parallel graph visible

            Call CUT_Moteur()

        End With

        Exit Sub

' Errors end the routine with no message and leave slot 1 as far as it got.
ProcedureError:

    End Sub

    ''' <summary>
    ''' Converts the pressure readings in slot 3 into volumes in slot 4 via CUT_VolumeRessort, as a
    ''' change relative to the first reading. It then fits the volumes linearly and shows a warning
    ''' if the Test flag comes back False from any call.
    ''' </summary>
    Public Sub CUT_Calcul_VolumeData()

        'purpose: using the plot value, deduce the Volume data

        Dim Press As Double
        Dim VC_Press, VC_ref As Double 'cuttings volume
        Dim i As Integer
        Dim N As Integer
        Dim Test As Boolean
        Dim SelectOPtion As String

        On Error GoTo ProcedureError

        With Cuttings
            SelectOPtion = .Ressort_Ref_Data
            Test = True

            N = VAR_DataPoints(3).NbPoints
            If N = 0 Then Exit Sub

            ' A fresh (3, N) array replaces the previous slot 4 values, so no old points remain.
            VAR_DataPoints(4).Values_SI = New Double(3, N) {}
            VAR_DataPoints(4).NbPoints = N
            ' The reference volume is taken at the first pressure, so the first volume is always
            ' 0. Each later value is the reference minus the volume at that pressure; for example,
            ' 10 and 7 give 3.
            Press = VAR_DataPoints(3).Values_SI(2, 1)
            Call CUT_VolumeRessort(Press, VC_ref, Test)
            For i = 1 To N
                VAR_DataPoints(4).Values_SI(1, i) = VAR_DataPoints(3).Values_SI(1, i)
                Press = VAR_DataPoints(3).Values_SI(2, i)
                Call CUT_VolumeRessort(Press, VC_Press, Test)
                VAR_DataPoints(4).Values_SI(2, i) = VC_ref - VC_Press
                VAR_DataPoints(4).Values_SI(3, i) = 1
            Next i

            ' Indice selects slot 4 for the min/max refresh, the copy into edit points and the
            ' linear fit that follow.
            Indice = 4
            Call DataPoints_MinMax()

            'set graphic data and properties
            Indice = 4
            Call GEN_DataPoints_to_EditPoints()
            VAR_InfoProperties(Indice).Analytical_Type = "linear"
            Call GEN_CalculFit_Linear()

            ' Test starts True and is passed to every CUT_VolumeRessort call, so one False result
            ' is enough for the warning.
            If Not Test Then MsgBox("warning: some pressures are below the limit pressure")
        End With

        Exit Sub

' Errors end the routine silently, leaving slot 4 partly filled.
ProcedureError:

    End Sub

End Class
