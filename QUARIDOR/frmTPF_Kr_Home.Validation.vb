' Copies this window's relative-permeability inputs from its text boxes into shared records held
' in SI units. Validate_Renamed marks the data modified and stores the unit and saturation range.
' It then hands off by RelPerm.Type to the power, modified-power or LET validator, and finally
' refreshes the window's format and frames. Each model validator fills slot 2 from the
' reference-fluid boxes and slot 3, flagged complementary, from the non-reference boxes. A
' nonnumeric or missing entry sets Validate_Error and shows a message, while Validate_New only
' sets the modification flags.
Option Compare Text
Option Strict Off
Option Explicit On

Partial Friend Class frmTPF_Kr_Home
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set True by the error handler of any of the four validators that convert numbers; only
    ''' Validate_Renamed clears it, at its start.
    ''' </summary>
    Private Validate_Error As Boolean

    'validation des données
    Public Sub Validate_Renamed()
        Dim Cancel As Boolean = False
        ' Cleared first so that a failure from an earlier pass does not linger.
        Validate_Error = False

        ' Under Resume Next, errors outside the saturation range conversions are skipped; a CDbl
        ' failure on those conversions goes to the handler, which shows a message.
        On Error Resume Next
        ' With no model of this window chosen (data points, JBN, steady state) the end-point boxes are
        ' hidden; Mono validates them all as the window closes, which must not store their texts.
        If Not frameEndPoints.Visible Then Exit Sub

        'Navigation
        Navigation.Modif = True
        ' Set before any conversion, so input that fails further down still leaves the data
        ' flagged as modified.
        Navigation.Moteur = False
        TPF_Simul.Modif = True

        ' Stored first because every conversion below, and in the model validators, scales by
        ' Factor_Unit of RelPerm.Sat_U.
        RelPerm.Sat_U = Me.cboEndPoints_SatUnit.Text

        On Error GoTo Err_Validate
        ' Both fluids get the same saturation range; if Factor_Unit returned 0.01 for the chosen
        ' unit, a box holding 20 would be stored as 0.2.
        VAR_InfoProperties(2).LowerX_Values_SI = Factor_Unit("saturation", RelPerm.Sat_U) * CDbl(Me.txtEndPoints_SatMin.Text)
        VAR_InfoProperties(2).LargerX_Values_SI = Factor_Unit("saturation", RelPerm.Sat_U) * CDbl(Me.txtEndPoints_SatMax.Text)
        VAR_InfoProperties(3).LowerX_Values_SI = Factor_Unit("saturation", RelPerm.Sat_U) * CDbl(Me.txtEndPoints_SatMin.Text)
        VAR_InfoProperties(3).LargerX_Values_SI = Factor_Unit("saturation", RelPerm.Sat_U) * CDbl(Me.txtEndPoints_SatMax.Text)
        ' Back to Resume Next; each model validator has its own handler, so its failure never
        ' reaches Err_Validate here and Actualise_Format and Actualise_Frames still run.
        On Error Resume Next

        ' With Option Compare Text these cases ignore letter case, so "Power" also selects
        ' Validate_Corey.
        Select Case RelPerm.Type

            Case "power"

                Call Validate_Corey()

            Case "modified Power"

                Call Validate_ModCorey()

            Case "LET", "Kr LET"
                ' Both spellings are normalized to one, so later code sees a single LET value.
                RelPerm.Type = "Kr LET"
                Call Validate_LET()

            Case Else
                ' An unknown type leaves the fit records untouched, but the window is still
                ' refreshed below.
                MsgBox("error: Kr type in not defined")

        End Select

        Call Actualise_Format()
        Call Actualise_Frames()

        Exit Sub

Err_Validate:
        Validate_Error = True
        MsgBox("error : nonnumeric or missing data")
        Exit Sub
    End Sub

    Public Sub Validate_Corey()
        Dim Cancel As Boolean = False

        ' The first bad entry stops the update and a message is shown.
        On Error GoTo Err_Validate

        ' The first failing CDbl jumps to the handler, leaving the fields set before it updated
        ' and the later ones as they were.
        VAR_PowerFit(2).YMax_SI = CDbl(Me.txtEndPoints_RefFluid_KrMax.Text)
        VAR_PowerFit(3).YMax_SI = CDbl(Me.txtEndPoints_NonRefFluid_KrMax.Text)
        VAR_PowerFit(2).Alpha_SI = CDbl(Me.txtCoreyRefFluid_Alpha.Text)
        VAR_PowerFit(3).Alpha_SI = CDbl(Me.txtCoreyNonRefFluid_Alpha.Text)

        VAR_PowerFit(2).Complementary = False
        ' Only slot 3 is complementary; the modified-power and LET validators use the same split.
        VAR_PowerFit(3).Complementary = True

        VAR_PowerFit(2).SatMin_SI = Factor_Unit("saturation", RelPerm.Sat_U) * CDbl(Me.txtEndPoints_SatMin.Text)
        VAR_PowerFit(2).SatMax_SI = Factor_Unit("saturation", RelPerm.Sat_U) * CDbl(Me.txtEndPoints_SatMax.Text)
        VAR_PowerFit(3).SatMin_SI = Factor_Unit("saturation", RelPerm.Sat_U) * CDbl(Me.txtEndPoints_SatMin.Text)
        VAR_PowerFit(3).SatMax_SI = Factor_Unit("saturation", RelPerm.Sat_U) * CDbl(Me.txtEndPoints_SatMax.Text)
        Exit Sub

Err_Validate:
        Validate_Error = True
        MsgBox("error : nonnumeric or missing data")
    End Sub

    Public Sub Validate_ModCorey()
        Dim Cancel As Boolean = False

        On Error GoTo Err_Validate

        ' Same slot layout as Validate_Corey, with the H and V parameters added for each fluid.
        With VAR_ModPowerFit(2)

            .YMax_SI = CDbl(Me.txtEndPoints_RefFluid_KrMax.Text)
            .Alpha_SI = CDbl(Me.txtModCorey_RefFluid_Alpha.Text)
            .H_SI = CDbl(Me.txtModCorey_RefFluid_H.Text)
            .V_SI = CDbl(Me.txtModCorey_RefFluid_V.Text)
            .Complementary = False
            .SatMin_SI = Factor_Unit("saturation", RelPerm.Sat_U) * CDbl(Me.txtEndPoints_SatMin.Text)
            .SatMax_SI = Factor_Unit("saturation", RelPerm.Sat_U) * CDbl(Me.txtEndPoints_SatMax.Text)
        End With

        With VAR_ModPowerFit(3)

            .YMax_SI = CDbl(Me.txtEndPoints_NonRefFluid_KrMax.Text)
            .Alpha_SI = CDbl(Me.txtModCorey_NonRefFluid_Alpha.Text)
            .H_SI = CDbl(Me.txtModCorey_NonRefFluid_H.Text)
            .V_SI = CDbl(Me.txtModCorey_NonRefFluid_V.Text)
            .Complementary = True
            .SatMin_SI = Factor_Unit("saturation", RelPerm.Sat_U) * CDbl(Me.txtEndPoints_SatMin.Text)
            .SatMax_SI = Factor_Unit("saturation", RelPerm.Sat_U) * CDbl(Me.txtEndPoints_SatMax.Text)
        End With
        Exit Sub

Err_Validate:
        Validate_Error = True
        MsgBox("error : nonnumeric or missing data")
    End Sub

    Public Sub Validate_LET()
        Dim Cancel As Boolean = False

        On Error GoTo Err_Validate

        ' LET parameters L, E and T are read per fluid; the saturation range repeats the one
        ' stored by Validate_Renamed.
        With VAR_LETFit(2)

            .YMax_SI = CDbl(Me.txtEndPoints_RefFluid_KrMax.Text)
            .L_SI = CDbl(Me.txtLET_RefFLuid_L.Text)
            .E_SI = CDbl(Me.txtLET_RefFLuid_E.Text)
            .T_SI = CDbl(Me.txtLET_RefFLuid_T.Text)
            .SatMin_SI = Factor_Unit("saturation", RelPerm.Sat_U) * CDbl(Me.txtEndPoints_SatMin.Text)
            .SatMax_SI = Factor_Unit("saturation", RelPerm.Sat_U) * CDbl(Me.txtEndPoints_SatMax.Text)
            .Complementary = False
        End With

        With VAR_LETFit(3)

            .YMax_SI = CDbl(Me.txtEndPoints_NonRefFluid_KrMax.Text)
            .L_SI = CDbl(Me.txtLET_NonRefFLuid_L.Text)
            .E_SI = CDbl(Me.txtLET_NonRefFLuid_E.Text)
            .T_SI = CDbl(Me.txtLET_NonRefFLuid_T.Text)
            .SatMin_SI = Factor_Unit("saturation", RelPerm.Sat_U) * CDbl(Me.txtEndPoints_SatMin.Text)
            .SatMax_SI = Factor_Unit("saturation", RelPerm.Sat_U) * CDbl(Me.txtEndPoints_SatMax.Text)
            .Complementary = True
        End With
        Exit Sub

Err_Validate:
        Validate_Error = True
        MsgBox("error : nonnumeric or missing data")
    End Sub

    ''' <summary>
    ''' Sets the same modification flags as Validate_Renamed without reading any box or touching
    ''' Validate_Error.
    ''' </summary>
    Public Sub Validate_New()
        Dim Cancel As Boolean = False
        On Error GoTo Err_Validate

        'Navigation
        Navigation.Modif = True
        Navigation.Moteur = False
        TPF_Simul.Modif = True
        Exit Sub

Err_Validate:
        ' An error numbered 32755 ends the sub with no message; any other error shows one.
        If Err.Number <> 32755 Then
            MsgBox("error : nonnumeric or missing data")
        End If
        Exit Sub
    End Sub


End Class
