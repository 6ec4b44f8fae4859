' Keeps the relative-permeability form's text boxes and its fit records in step, and runs the Kr
' calculation. Actualise_Frames writes each parameter of the visible power, modified power or LET
' frame into its text box and stores the number format in that box's AccessibleDescription.
' Actualise_Format later copies those formats back into the *_F fields of the records. Index 2 of
' each fit array goes with the reference fluid and index 3 with the non-reference fluid, and the
' shared Indice variable is set to one of them before each Calcul_Analytical call. CYD_Calculate
' calls Validate_Renamed, dispatches on RelPerm.Type to one Calculate_* routine, and only when
' that routine sets succes does it flag the Kr graph for analytical curves and call
' TPF_Calcul_EndPoints and TPF_Moteur. With Option Compare Text, every Select Case on a type name
' ignores letter case.
Option Compare Text


Partial Friend Class frmTPF_Kr_Home
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each *_F field takes the format text last stored on its box, so this reads back what
    ''' Actualise_Frames wrote. The saturation min and max boxes are shared, so both fluids always
    ''' receive the same saturation formats.
    ''' </summary>
    Public Sub Actualise_Format() 'Actualise l'affichage des valeurs en fonction de leur format stocke dans AccesibleDescription
        ' With Option Compare Text, "Power" also matches "power". A type that matches none of the
        ' cases leaves every format unchanged, and the second Select then does nothing either.
        Select Case TPF_Defaut.RelPerm.Type
            Case "power"
                VAR_PowerFit(2).YMax_F = txtEndPoints_RefFluid_KrMax.AccessibleDescription
                VAR_PowerFit(3).YMax_F = txtEndPoints_NonRefFluid_KrMax.AccessibleDescription

                VAR_PowerFit(2).Alpha_F = txtCoreyRefFluid_Alpha.AccessibleDescription
                VAR_PowerFit(3).Alpha_F = txtCoreyNonRefFluid_Alpha.AccessibleDescription

                VAR_PowerFit(2).SatMin_F = txtEndPoints_SatMin.AccessibleDescription
                VAR_PowerFit(2).SatMax_F = txtEndPoints_SatMax.AccessibleDescription
                VAR_PowerFit(3).SatMin_F = txtEndPoints_SatMin.AccessibleDescription
                VAR_PowerFit(3).SatMax_F = txtEndPoints_SatMax.AccessibleDescription

            Case "modified Power"
                VAR_ModPowerFit(2).Alpha_F = txtModCorey_RefFluid_Alpha.AccessibleDescription
                VAR_ModPowerFit(2).YMax_F = txtEndPoints_RefFluid_KrMax.AccessibleDescription
                VAR_ModPowerFit(2).H_F = txtModCorey_RefFluid_H.AccessibleDescription
                VAR_ModPowerFit(2).V_F = txtModCorey_RefFluid_V.AccessibleDescription
                VAR_ModPowerFit(3).YMax_F = txtEndPoints_NonRefFluid_KrMax.AccessibleDescription
                VAR_ModPowerFit(3).Alpha_F = txtModCorey_NonRefFluid_Alpha.AccessibleDescription
                VAR_ModPowerFit(3).H_F = txtModCorey_NonRefFluid_H.AccessibleDescription
                VAR_ModPowerFit(3).V_F = txtModCorey_NonRefFluid_V.AccessibleDescription

                VAR_ModPowerFit(2).SatMin_F = txtEndPoints_SatMin.AccessibleDescription
                VAR_ModPowerFit(2).SatMax_F = txtEndPoints_SatMax.AccessibleDescription
                VAR_ModPowerFit(3).SatMin_F = txtEndPoints_SatMin.AccessibleDescription
                VAR_ModPowerFit(3).SatMax_F = txtEndPoints_SatMax.AccessibleDescription

            Case "LET", "Kr LET"
                ' A bare "LET" is rewritten to "Kr LET" here, before the second Select, so that
                ' Select only needs to list "Kr LET" to cover both spellings.
                TPF_Defaut.RelPerm.Type = "Kr LET"
                VAR_LETFit(2).L_F = txtLET_RefFLuid_L.AccessibleDescription
                VAR_LETFit(2).YMax_F = txtEndPoints_RefFluid_KrMax.AccessibleDescription
                VAR_LETFit(2).E_F = txtLET_RefFLuid_E.AccessibleDescription
                VAR_LETFit(2).T_F = txtLET_RefFLuid_T.AccessibleDescription
                VAR_LETFit(2).SatMin_F = txtEndPoints_SatMin.AccessibleDescription
                VAR_LETFit(2).SatMax_F = txtEndPoints_SatMax.AccessibleDescription

                VAR_LETFit(3).YMax_F = txtEndPoints_NonRefFluid_KrMax.AccessibleDescription
                VAR_LETFit(3).L_F = txtLET_NonRefFLuid_L.AccessibleDescription
                VAR_LETFit(3).E_F = txtLET_NonRefFLuid_E.AccessibleDescription
                VAR_LETFit(3).T_F = txtLET_NonRefFLuid_T.AccessibleDescription
                VAR_LETFit(3).SatMin_F = txtEndPoints_SatMin.AccessibleDescription
                VAR_LETFit(3).SatMax_F = txtEndPoints_SatMax.AccessibleDescription

        End Select

        ' This must run after the first Select, because by now "LET" has become "Kr LET". The
        ' generic saturation-limit formats for both fluids follow the same two shared boxes as the
        ' fit records.
        Select Case TPF_Defaut.RelPerm.Type
            Case "power", "modified Power", "Kr LET"
                VAR_InfoProperties(2).LowerX_Value_F = txtEndPoints_SatMin.AccessibleDescription
                VAR_InfoProperties(2).LargerX_Value_F = txtEndPoints_SatMax.AccessibleDescription

                VAR_InfoProperties(3).LowerX_Value_F = txtEndPoints_SatMin.AccessibleDescription
                VAR_InfoProperties(3).LargerX_Value_F = txtEndPoints_SatMax.AccessibleDescription

        End Select

    End Sub
    Public Sub Actualise_Frames() 'the main routine: displays what can be displayed
        Navigation.Flag_ActualiseFrames = True 'indicates that the program is actualising the screen

        ' CInt(True) is -1 in VB, so Abs turns a visible Kr graph into 1 (Checked) and a hidden
        ' one into 0 (Unchecked).
        checkGraphKr.CheckState = System.Math.Abs(CInt(VAR_DisplayGraph_XY(4).Visible)) 'we display the kr graph

        Dim a As Integer
        ' Format with "0" prints a whole number, so a count of 12 shows as "...: nb points = 12".
        a = VAR_DataPoints(2).NbPoints
        lblDataPoints_Ref.Text = RefFluid.Name & ": nb points = " & Format(a, "0")
        a = VAR_DataPoints(3).NbPoints
        lblDataPoints_NonRef.Text = NonRefFluid.Name & ": nb points = " & Format(a, "0")

        lblAnalytical_Ref.Text = RefFluid.Name & " Kr function: " & VAR_InfoProperties(2).Analytical_Type
        lblAnalytical_NonRef.Text = NonRefFluid.Name & " Kr function: " & VAR_InfoProperties(3).Analytical_Type

        ' This must come before the frame Visible tests below. Those tests decide which of the
        ' three fit blocks and the end-points block run, so they need to see the state this call
        ' leaves.
        Call Actualise_Controls() 'we deal with the Visibles and Enableds

        ' A unit of "0.00" or an empty unit is treated as unset and replaced by "frac.". The combo
        ' then shows the result, and the end-points block applies the same default again.
        If RelPerm.Sat_U = "0.00" Then RelPerm.Sat_U = "frac."
        If RelPerm.Sat_U = "" Then RelPerm.Sat_U = "frac."
        cboEndPoints_SatUnit.Text = RelPerm.Sat_U

        ' The Kr max boxes are shared by the three fit frames. If more than one frame were
        ' visible, the later block (modified power, then LET) would overwrite what this one
        ' writes.
        If frameCorey.Visible Then
            lblCoreyRefFluid.Text = RefFluid.Name
            lblCoreyNonRefFluid.Text = NonRefFluid.Name
            With VAR_PowerFit(2)
                ' A zero Kr max is taken as unset and stored back into the record as 1, so the
                ' data changes and not only the display. Both branches then write the value and
                ' keep its format in AccessibleDescription for Actualise_Format.
                If .YMax_SI = 0 Then
                    .YMax_SI = 1
                    txtEndPoints_RefFluid_KrMax.Text = Format(.YMax_SI, .YMax_F)
                    txtEndPoints_RefFluid_KrMax.AccessibleDescription = .YMax_F
                Else
                    txtEndPoints_RefFluid_KrMax.Text = Format(.YMax_SI, .YMax_F)
                    txtEndPoints_RefFluid_KrMax.AccessibleDescription = .YMax_F
                End If

                txtCoreyRefFluid_Alpha.Text = Format(.Alpha_SI, .Alpha_F)
                txtCoreyRefFluid_Alpha.AccessibleDescription = .Alpha_F
            End With

            With VAR_PowerFit(3)
                If .YMax_SI = 0 Then
                    .YMax_SI = 1
                    txtEndPoints_NonRefFluid_KrMax.Text = Format(.YMax_SI, .YMax_F)
                    txtEndPoints_NonRefFluid_KrMax.AccessibleDescription = .YMax_F
                Else
                    txtEndPoints_NonRefFluid_KrMax.Text = Format(.YMax_SI, .YMax_F)
                    txtEndPoints_NonRefFluid_KrMax.AccessibleDescription = .YMax_F
                End If

                txtCoreyNonRefFluid_Alpha.Text = Format(.Alpha_SI, .Alpha_F)
                txtCoreyNonRefFluid_Alpha.AccessibleDescription = .Alpha_F
            End With

        End If

        If frameModCorey.Visible Then
            lblModCorey_RefFluid.Text = RefFluid.Name
            lblModCorey_NonRefFluid.Text = NonRefFluid.Name

            ' This follows the same pattern as the power block, with H and V added. The zero-to-1
            ' default for Kr max changes this record too.
            With VAR_ModPowerFit(2)
                If .YMax_SI = 0 Then
                    .YMax_SI = 1
                    txtEndPoints_RefFluid_KrMax.Text = Format(.YMax_SI, .YMax_F)
                    txtEndPoints_RefFluid_KrMax.AccessibleDescription = .YMax_F
                Else
                    txtEndPoints_RefFluid_KrMax.Text = Format(.YMax_SI, .YMax_F)
                    txtEndPoints_RefFluid_KrMax.AccessibleDescription = .YMax_F
                End If

                txtModCorey_RefFluid_Alpha.Text = Format(.Alpha_SI, .Alpha_F)
                txtModCorey_RefFluid_Alpha.AccessibleDescription = .Alpha_F

                txtModCorey_RefFluid_H.Text = Format(.H_SI, .H_F)
                txtModCorey_RefFluid_H.AccessibleDescription = .H_F

                txtModCorey_RefFluid_V.Text = Format(.V_SI, .V_F)
                txtModCorey_RefFluid_V.AccessibleDescription = .V_F
            End With

            With VAR_ModPowerFit(3)
                If .YMax_SI = 0 Then
                    .YMax_SI = 1
                    txtEndPoints_NonRefFluid_KrMax.Text = Format(.YMax_SI, .YMax_F)
                    txtEndPoints_NonRefFluid_KrMax.AccessibleDescription = .YMax_F
                Else
                    txtEndPoints_NonRefFluid_KrMax.Text = Format(.YMax_SI, .YMax_F)
                    txtEndPoints_NonRefFluid_KrMax.AccessibleDescription = .YMax_F
                End If

                txtModCorey_NonRefFluid_Alpha.Text = Format(.Alpha_SI, .Alpha_F)
                txtModCorey_NonRefFluid_Alpha.AccessibleDescription = .Alpha_F

                txtModCorey_NonRefFluid_H.Text = Format(.H_SI, .H_F)
                txtModCorey_NonRefFluid_H.AccessibleDescription = .H_F

                txtModCorey_NonRefFluid_V.Text = Format(.V_SI, .V_F)
                txtModCorey_NonRefFluid_V.AccessibleDescription = .V_F
            End With
        End If

        If frameLET.Visible Then
            lblLET_RefFluid.Text = RefFluid.Name
            lblLET_NonRefFluid.Text = NonRefFluid.Name

            ' The same pattern applies to the LET parameters L, E and T. The Kr max default of 1
            ' is again written back into the record.
            With VAR_LETFit(2)
                If .YMax_SI = 0 Then
                    .YMax_SI = 1
                    txtEndPoints_RefFluid_KrMax.Text = Format(.YMax_SI, .YMax_F)
                    txtEndPoints_RefFluid_KrMax.AccessibleDescription = .YMax_F
                Else
                    txtEndPoints_RefFluid_KrMax.Text = Format(.YMax_SI, .YMax_F)
                    txtEndPoints_RefFluid_KrMax.AccessibleDescription = .YMax_F
                End If

                txtLET_RefFLuid_L.Text = Format(.L_SI, .L_F)
                txtLET_RefFLuid_L.AccessibleDescription = .L_F

                txtLET_RefFLuid_E.Text = Format(.E_SI, .E_F)
                txtLET_RefFLuid_E.AccessibleDescription = .E_F

                txtLET_RefFLuid_T.Text = Format(.T_SI, .T_F)
                txtLET_RefFLuid_T.AccessibleDescription = .T_F
            End With

            With VAR_LETFit(3)
                If .YMax_SI = 0 Then
                    .YMax_SI = 1
                    txtEndPoints_NonRefFluid_KrMax.Text = Format(.YMax_SI, .YMax_F)
                    txtEndPoints_NonRefFluid_KrMax.AccessibleDescription = .YMax_F
                Else
                    txtEndPoints_NonRefFluid_KrMax.Text = Format(.YMax_SI, .YMax_F)
                    txtEndPoints_NonRefFluid_KrMax.AccessibleDescription = .YMax_F
                End If

                txtLET_NonRefFLuid_L.Text = Format(.L_SI, .L_F)
                txtLET_NonRefFLuid_L.AccessibleDescription = .L_F
                txtLET_NonRefFLuid_E.Text = Format(.E_SI, .E_F)
                txtLET_NonRefFLuid_E.AccessibleDescription = .E_F
                txtLET_NonRefFLuid_T.Text = Format(.T_SI, .T_F)
                txtLET_NonRefFLuid_T.AccessibleDescription = .T_F
            End With
        End If

        '---------------------------------------------------------------------------------
        If frameEndPoints.Visible Then
            lblEndPointsSat(0).Text = RefFluid.Name & " saturation "
            lblEndPoints_RefFluid.Text = RefFluid.Name
            lblEndPoints_NonRefFluid.Text = NonRefFluid.Name

            With VAR_InfoProperties(2)
                If RelPerm.Sat_U = "0.00" Then RelPerm.Sat_U = "frac."
                If RelPerm.Sat_U = "" Then RelPerm.Sat_U = "frac."
                ' A saturation box shows the SI value divided by Factor_Unit for the chosen unit.
                ' For example, with a factor of 1, an SI value of 0.2 displays as 0.2 under the
                ' stored format. A zero lower limit is shown as it is.
                txtEndPoints_SatMin.Text = Format(.LowerX_Values_SI / Factor_Unit("saturation", RelPerm.Sat_U), .LowerX_Value_F)
                txtEndPoints_SatMin.AccessibleDescription = .LowerX_Value_F
                ' A zero upper limit is taken as unset and stored back as 1 before it is
                ' displayed.
                If .LargerX_Values_SI = 0 Then .LargerX_Values_SI = 1
                txtEndPoints_SatMax.Text = Format(.LargerX_Values_SI / Factor_Unit("saturation", RelPerm.Sat_U), .LargerX_Value_F)
                txtEndPoints_SatMax.AccessibleDescription = .LargerX_Value_F
            End With

            With VAR_InfoProperties(3)
                ' The non-reference record only gets the upper-limit default. Nothing is displayed
                ' for it, because the saturation boxes are shared with the reference fluid.
                If .LargerX_Values_SI = 0 Then .LargerX_Values_SI = 1
            End With
        End If
        '----------------------------------------------------------------------------
        If frameCorey.Visible Then
            ' This runs after the end-points block, so when the power frame is visible its own
            ' limits replace the generic ones just written into the saturation boxes. A value of
            ' -1 marks a limit not yet set. It is then seeded from the reference fluid's
            ' InfoProperties limits and kept in the fit record, so later refreshes take the first
            ' branch.
            With VAR_PowerFit(2) 'added 18-Aug-2020
                If .SatMin_SI <> -1 Then
                    txtEndPoints_SatMin.Text = Format(.SatMin_SI / Factor_Unit("saturation", RelPerm.Sat_U), .SatMin_F)
                    txtEndPoints_SatMin.AccessibleDescription = .SatMin_F
                Else
                    .SatMin_SI = VAR_InfoProperties(2).LowerX_Values_SI
                    txtEndPoints_SatMin.Text = Format(.SatMin_SI / Factor_Unit("saturation", RelPerm.Sat_U), .SatMin_F)
                    txtEndPoints_SatMin.AccessibleDescription = .SatMin_F
                End If
            End With

            With VAR_PowerFit(2) 'added 18-Aug-2020
                ' The upper limit follows the same -1 rule, seeded from LargerX_Values_SI, which
                ' the end-points block may already have raised from 0 to 1.
                If .SatMax_SI <> -1 Then
                    txtEndPoints_SatMax.Text = Format(.SatMax_SI / Factor_Unit("saturation", RelPerm.Sat_U), .SatMax_F)
                    txtEndPoints_SatMax.AccessibleDescription = .SatMax_F
                Else
                    .SatMax_SI = VAR_InfoProperties(2).LargerX_Values_SI
                    txtEndPoints_SatMax.Text = Format(.SatMax_SI / Factor_Unit("saturation", RelPerm.Sat_U), .SatMax_F)
                    txtEndPoints_SatMax.AccessibleDescription = .SatMax_F
                End If
            End With

        End If

        ' This applies the same -1 rule as the power block, only to the reference fluid's modified
        ' power record. The non-reference record's limits are not touched here.
        If frameModCorey.Visible Then
            With VAR_ModPowerFit(2) 'added 18-Aug-2020
                If .SatMin_SI <> -1 Then
                    txtEndPoints_SatMin.Text = Format(.SatMin_SI / Factor_Unit("saturation", RelPerm.Sat_U), .SatMin_F)
                    txtEndPoints_SatMin.AccessibleDescription = .SatMin_F
                Else
                    .SatMin_SI = VAR_InfoProperties(2).LowerX_Values_SI
                    txtEndPoints_SatMin.Text = Format(.SatMin_SI / Factor_Unit("saturation", RelPerm.Sat_U), .SatMin_F)
                    txtEndPoints_SatMin.AccessibleDescription = .SatMin_F
                End If
            End With

            With VAR_ModPowerFit(2)
                If .SatMax_SI <> -1 Then
                    txtEndPoints_SatMax.Text = Format(.SatMax_SI / Factor_Unit("saturation", RelPerm.Sat_U), .SatMax_F)
                    txtEndPoints_SatMax.AccessibleDescription = .SatMax_F
                Else
                    .SatMax_SI = VAR_InfoProperties(2).LargerX_Values_SI
                    txtEndPoints_SatMax.Text = Format(.SatMax_SI / Factor_Unit("saturation", RelPerm.Sat_U), .SatMax_F)
                    txtEndPoints_SatMax.AccessibleDescription = .SatMax_F
                End If
            End With

        End If

        ' This applies the same -1 rule to the reference fluid's LET record. It runs last of the
        ' three, so its limits are what the boxes show if several frames were visible.
        If frameLET.Visible Then
            With VAR_LETFit(2) 'added 18-Aug-2020
                If .SatMin_SI <> -1 Then
                    txtEndPoints_SatMin.Text = Format(.SatMin_SI / Factor_Unit("saturation", RelPerm.Sat_U), .SatMin_F)
                    txtEndPoints_SatMin.AccessibleDescription = .SatMin_F
                Else
                    .SatMin_SI = VAR_InfoProperties(2).LowerX_Values_SI
                    txtEndPoints_SatMin.Text = Format(.SatMin_SI / Factor_Unit("saturation", RelPerm.Sat_U), .SatMin_F)
                    txtEndPoints_SatMin.AccessibleDescription = .SatMin_F
                End If
            End With

            With VAR_LETFit(2)
                If .SatMax_SI <> -1 Then
                    txtEndPoints_SatMax.Text = Format(.SatMax_SI / Factor_Unit("saturation", RelPerm.Sat_U), .SatMax_F)
                    txtEndPoints_SatMax.AccessibleDescription = .SatMax_F
                Else
                    .SatMax_SI = VAR_InfoProperties(2).LargerX_Values_SI
                    txtEndPoints_SatMax.Text = Format(.SatMax_SI / Factor_Unit("saturation", RelPerm.Sat_U), .SatMax_F)
                    txtEndPoints_SatMax.AccessibleDescription = .SatMax_F
                End If
            End With
        End If

        Navigation.Flag_ActualiseFrames = False 'end of actualisation
    End Sub
    ''' <summary>
    ''' This does no computation. It only labels both fluids' analytical type "power" and reports
    ''' success. On an error, succes stays as the caller passed it (False from CYD_Calculate), so
    ''' the run stops there.
    ''' </summary>
    Private Sub Calculate_Corey(ByRef succes As Boolean)
        On Error GoTo Err_
        Dim SatAdim As Double
        Dim Pc As Double
        Dim Successful As Boolean
        Dim KrReffluid As Double
        Dim KrNonReffluid As Double

        VAR_InfoProperties(2).Analytical_Type = "power"
        VAR_InfoProperties(3).Analytical_Type = "power"
        succes = True
        Exit Sub
Err_:
        MsgBox("error: non-numeric or missing data")
    End Sub
    ''' <summary>
    ''' This checks the parameters of both fluids, then evaluates each Kr curve near both ends of
    ''' the dimensionless saturation range. Any early Exit Sub or runtime error leaves succes False,
    ''' so CYD_Calculate stops before the engine runs.
    ''' </summary>
    Private Sub Calculate_ModCorey(ByRef succes As Boolean)
        On Error GoTo Err_
        Dim SatAdim As Double
        Dim Successful As Boolean
        Dim KrReffluid As Double
        Dim KrNonReffluid As Double

        'ATTENTION avec alpha < 1 => valeurs entres 0 et 1/alpha de Sat => negligable dans le cadre modified Corey!!!
        'added 25-sep-2018: functions not properly created

        With VAR_ModPowerFit(2)
            ' Alpha must exceed 1 by a small margin: 1.000001 passes, while 1 or 1.0000005 is
            ' rejected. Alpha is checked before H, so a fluid failing both tests gets only the
            ' alpha message.
            If .Alpha_SI < 1.000001 Then
                MsgBox("error: alpha must be larger than 1")
                Exit Sub
            End If
            If .H_SI < 0 Then
                MsgBox("error: H for reffluid cannot be negative")
                Exit Sub
            End If
        End With
        ' The non-reference fluid is reached only if the reference fluid passed, since any failure
        ' above exits.
        With VAR_ModPowerFit(3)
            If .Alpha_SI < 1.000001 Then
                MsgBox("error: alpha must be larger than 1")
                Exit Sub
            End If
            If .H_SI < 0 Then
                MsgBox("error: H for nonreffluid cannot be negative")
                Exit Sub
            End If
        End With
        'Exemple: H=0.0003 alpha = 1.3 V = 0.0002 Pe = 0 on trouve Kr = -3.8*10-5 <0 pour SatAdim = 0.001 Kr redficl = 2 * 10-6
        'necessite de fixer SatAdim = 0.0001 Kr new avec kr > 0 v = 0.0017679 facile et rapide a trouver avec Newton Raphson
        'il faut donc definir deux KrMax : pour SatAdim max et SatAdim = 0.001 ou 0.01
        SatAdim = 0.001
        ' Indice is set to 2 or 3 before each Calcul_Analytical call, and the result lands in the
        ' Kr variable passed for that fluid. Indice is left at 3 when this routine ends.
        Indice = 2
        Calcul_Analytical(SatAdim, KrReffluid, Successful)
        Indice = 3
        Calcul_Analytical(SatAdim, KrNonReffluid, Successful)
        ' At the low end only the reference fluid's value is tested. A negative value gives a
        ' warning, but the calculation goes on.
        If KrReffluid < 0 Then
            MsgBox("warning: negative reffluid Kr at satadim = 0.001 negative Kr will be replaced by 0 in the simulation")
        End If

        SatAdim = 0.999
        Indice = 2
        Calcul_Analytical(SatAdim, KrReffluid, Successful)
        Indice = 3
        Calcul_Analytical(SatAdim, KrNonReffluid, Successful)
        ' At the high end only the non-reference fluid's value is tested, again as a warning only.
        If KrNonReffluid < 0 Then
            MsgBox("warning: negative Nonreffluid Kr at satadim = 0.999")
        End If
        ' The type label is set only after all checks have passed, so rejected input leaves the
        ' previous label in place.
        VAR_InfoProperties(2).Analytical_Type = "modified Power"
        VAR_InfoProperties(3).Analytical_Type = "modified Power"

        succes = True
        Exit Sub
Err_:
        MsgBox("error: nonnumeric or missing data")
    End Sub
    ''' <summary>
    ''' This does the same two-point evaluation as Calculate_ModCorey, with no parameter checks
    ''' before it. Only a runtime error keeps it from reporting success.
    ''' </summary>
    Private Sub Calculate_LET(ByRef succes As Boolean)
        On Error GoTo Err_
        Dim SatAdim As Double
        Dim Successful As Boolean
        Dim KrReffluid As Double
        Dim KrNonReffluid As Double

        'added 25-sep-2018: functions not properly created
        'Exemple: LET parameters L=0.15 E=1.4 T=0.06 on trouve Kr = -1.87*10-5 <0 pour SatAdim = 0.001 Kr reffluid = 7,49 * 10-6 Kr non-reffluid = 1.88*10-4
        'necessite de fixer SatAdim = 0.0001 Kr new avec kr > 0 v = 0.0017953 facile et rapide a trouver avec Newton Raphson
        'il faut donc definir deux KrMax : pour SatAdim max et SatAdim = 0.001 ou 0.01
        SatAdim = 0.001
        Indice = 2
        Calcul_Analytical(SatAdim, KrReffluid, Successful)
        Indice = 3
        Calcul_Analytical(SatAdim, KrNonReffluid, Successful)
        ' Negative values only warn here as well; L, E and T are not range-checked before the
        ' evaluation.
        If KrReffluid < 0 Then
            MsgBox("warning: negative reffluid Kr at satadim = 0.001 negative Kr will be replaced by 0 in the simulation")
        End If

        SatAdim = 0.999
        Indice = 2
        Calcul_Analytical(SatAdim, KrReffluid, Successful)
        Indice = 3
        Calcul_Analytical(SatAdim, KrNonReffluid, Successful)
        If KrNonReffluid < 0 Then
            MsgBox("warning: negative Nonreffluid Kr at satadim = 0.999")
        End If

        ' This label is what Actualise_Frames later shows after each fluid's name as its Kr
        ' function.
        VAR_InfoProperties(2).Analytical_Type = "Kr LET"
        VAR_InfoProperties(3).Analytical_Type = "Kr LET"

        succes = True
        Exit Sub
Err_:
        MsgBox("error: nonnumeric or missing data")
    End Sub
    ''' <summary>
    ''' This is the entry point for a Kr calculation. The modified flags are set and
    ''' Navigation.Moteur is cleared before anything else, so they stay set even if validation or
    ''' the calculation then fails.
    ''' </summary>
    Private Sub CYD_Calculate()
        Dim Code_Calcul As Boolean
        Dim succes As Boolean
        Code_Calcul = False
        succes = False
        Navigation.Modif = True
        Navigation.Moteur = False
        TPF_Simul.Modif = True
        Call Validate_Renamed()
        ' A validation error stops the run before any Calculate_* routine is called, with succes
        ' still False.
        If Validate_Error Then Exit Sub
        ' An unknown type shows a message and leaves succes False, so nothing below runs. "LET" is
        ' normalised to "Kr LET" as in Actualise_Format.
        Select Case RelPerm.Type
            Case "power"
                Call Calculate_Corey(succes)
            Case "modified Power"
                Call Calculate_ModCorey(succes)
            Case "LET", "Kr LET"
                RelPerm.Type = "Kr LET"
                Call Calculate_LET(succes)
            Case Else
                MsgBox("error: Kr type")
        End Select

        If Not succes Then Exit Sub

        ' Graph 4 is the Kr graph whose visibility Actualise_Frames shows in checkGraphKr. Both
        ' fluids are switched to analytical curves, and a CodeLP of 0 is taken as unset and
        ' defaults to 2.
        With VAR_DisplayGraph_XY(4)
            .Analytical_Ref = True
            .Analytical_NonRef = True
            If .Analytical_CodeLP = 0 Then .Analytical_CodeLP = 2
        End With
        ' Calculate_ModCorey and Calculate_LET leave Indice at 3. It is set to 4 here before the
        ' end-point and engine calls run.
        Indice = 4

        Call TPF_Calcul_EndPoints() 'BOTH GRAPHS NEED TO BE DISPLAYED VISIBLE
        VAR_DisplayGraph_XY(4).Visible = True
        ' An empty SatMinMax_Type defaults to "from Kr"; a value that is already set is kept.
        If TwoPhaseFlow.SatMinMax_Type = "" Then TwoPhaseFlow.SatMinMax_Type = "from Kr" 'added on 20-Aug-2020

        ' The engine runs last, after the Kr graph has been made visible and the saturation-limit
        ' mode is set.
        Call TPF_Moteur()

    End Sub
End Class
