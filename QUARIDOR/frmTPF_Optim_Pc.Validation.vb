' Reads the capillary-pressure fit settings from the form, converts them to SI and writes them
' into the TPF_Optim structure before handing them to the simulation. The fields read depend on
' the analytical type, either the log(X^beta) model or the Pc LET model. Each parameter gets a fit
' flag, an initial value and lower and upper bounds, and pressure and saturation values are scaled
' by unit factors. The stored values are then copied to memory slot 2, the form is refreshed, and
' the slot is pushed to the simulation. Option Compare Text makes the string Select Case matches
' case-insensitive.
Option Compare Text

Imports VB = Microsoft.VisualBasic


Partial Friend Class frmTPF_Optim_Pc
    Inherits System.Windows.Forms.Form

    ' Pour grouper les textbox_cChamp

    Public Sub Validate_Renamed()

        Dim Index As Integer
        Dim Factor As Double
        Dim Factor_Cc As Double
        Dim Factor_Sat As Double
        Dim Validation As Boolean
        Dim Flag_BoundsChanged As Boolean

        ' Text that does not convert to a number stops validation with a warning before the
        ' values are pushed to the simulation.
        On Error GoTo InvalidInput

        ' Marks the project as modified even if validation later stops on bad input.
        Navigation.Modif = True

        With TPF_Optim


            Select Case VAR_InfoProperties(1).Analytical_Type

                Case "log(X^beta)"
                    ' Starts from the no-threshold case; if both options were checked, SMax would
                    ' win because it is tested last.
                    VAR_LogBetaFit(1).Threshold = "nothreshold"
                    If optionLogBeta_Threshold_SMin.Checked Then VAR_LogBetaFit(1).Threshold = "threshold_Smin"
                    If optionLogBeta_Threshold_SMax.Checked Then VAR_LogBetaFit(1).Threshold = "threshold_Smax"

                    .Pc_U = cboLogbeta_Pressure_U.Text
                    Factor = Factor_Unit("pressure", .Pc_U)
                    ' Rajout pour eviter toute erreur de geometrie
                    If Factor < 0.000000000000000000000000000001 Then
                        .Pc_U = "Pa" : Factor = 1
                    End If

                    ' The saturation unit comes from the value already stored, not from a control
                    ' on this form.
                    Factor_Sat = Factor_Unit("saturation", .Sat_U)
                    ' Rajout pour eviter toute erreur de geometrie
                    If Factor_Sat < 0.000000000000000000000000000001 Then
                        .Sat_U = "frac." : Factor_Sat = 1
                    End If

                Case "Pc LET"
                    .Pc_U = cboPcLET_Pressure_U.Text
                    Factor = Factor_Unit("pressure", .Pc_U)

                    ' Rajout pour eviter toute erreur de geometrie
                    If Factor < 0.000000000000000000000000000001 Then
                        .Pc_U = "Pa" : Factor = 1
                    End If

                    Factor_Sat = Factor_Unit("saturation", .Sat_U)
                    ' Rajout pour eviter toute erreur de geometrie
                    If Factor_Sat < 0.000000000000000000000000000001 Then
                        .Sat_U = "frac." : Factor_Sat = 1
                    End If


            End Select

            ' **************************************************
            ' Save Parameters in TPF_Optim structure in variable
            ' **************************************************

            Select Case VAR_InfoProperties(1).Analytical_Type

                Case "log(X^beta)"
                    ' Negating CheckState turns Unchecked into 0 and Checked into -1, the numeric
                    ' value of True.
                    .Pc_LogBeta_Po_Fit = -checkLogBeta_Po_Fit.CheckState
                    ' Text is converted implicitly and multiplied into SI; with a factor of 1000,
                    ' an entry of 2.5 is stored as 2500.
                    .Pc_LogBeta_Po_Initial_SI = Factor * txtLogBeta_Po_Initial.Text
                    .Pc_LogBeta_Pt_Fit = -checkLogBeta_Pt_Fit.CheckState
                    .Pc_LogBeta_Pt_Initial_SI = Factor * txtLogBeta_Pt_initial.Text
                    .Pc_LogBeta_Beta_Fit = -checkLogBeta_Beta_Fit.CheckState
                    ' Beta has no unit, so it is stored without a factor.
                    .Pc_LogBeta_Beta_Initial_SI = txtLogBeta_beta_initial.Text
                    .Pc_LogBeta_So_Fit = -checkLogBeta_So_Fit.CheckState
                    ' The saturation value is scaled by the saturation factor rather than the
                    ' pressure factor.
                    Factor_Cc = Factor_Sat * txtLogBeta_So_initial.Text
                    .Pc_LogBeta_So_Initial_SI = Factor_Cc

                Case "Pc LET"
                    .PcLET_Forced_L_Fit = -checkPcLET_Lforced.CheckState
                    ' The L, E and T shape parameters have no unit and are stored as typed.
                    .PcLET_Forced_L_Initial_SI = txtPcLET_LForced_Initial.Text
                    .PcLET_Forced_E_Fit = -checkPcLET_Eforced.CheckState
                    .PcLET_Forced_E_Initial_SI = txtPcLET_EForced_Initial.Text
                    .PcLET_Forced_T_Fit = -checkPcLET_Tforced.CheckState
                    .PcLET_Forced_T_Initial_SI = txtPcLET_TForced_Initial.Text
                    .PcLET_Spontaneous_L_Fit = -checkPcLET_Lspon.CheckState
                    ' For primary drainage Actualise_Frames clears the Pmin and spontaneous boxes,
                    ' so their stored values are kept.
                    If VAR_Pc_LETFit(1).LET_Type <> "primary_drainage" Then .PcLET_Spontaneous_L_Initial_SI = txtPcLET_LSpon_Initial.Text
                    .PcLET_Spontaneous_E_Fit = -checkPcLET_Espon.CheckState
                    If VAR_Pc_LETFit(1).LET_Type <> "primary_drainage" Then .PcLET_Spontaneous_E_Initial_SI = txtPcLET_ESpon_Initial.Text
                    .PcLET_Spontaneous_T_Fit = -checkPcLET_Tspon.CheckState
                    If VAR_Pc_LETFit(1).LET_Type <> "primary_drainage" Then .PcLET_Spontaneous_T_Initial_SI = txtPcLET_TSpon_Initial.Text
                    .PcLET_Pmax_Fit = -checkPcLET_Pmax.CheckState
                    .PcLET_Pmax_Initial_SI = Factor * txtPcLET_Pmax_Initial.Text
                    .PcLET_Pmin_Fit = -checkPcLET_Pmin.CheckState
                    ' Pmin is pressure-scaled like Pmax and Pt, but it is skipped for primary
                    ' drainage along with the spontaneous values.
                    If VAR_Pc_LETFit(1).LET_Type <> "primary_drainage" Then .PcLET_Pmin_Initial_SI = Factor * txtPcLET_Pmin_Initial.Text
                    .PcLET_Pt_Fit = -checkPcLET_Pt.CheckState
                    .PcLET_Pt_Initial_SI = Factor * txtPcLET_Pt_Initial.Text

            End Select


            ' *****************
            ' Customized Bounds
            ' *****************

            Select Case VAR_InfoProperties(1).Analytical_Type

                Case "log(X^beta)"
                    For Index = 0 To 1
                        ' Rows 0 and 1 fill bound slots 33 and 34 and are scaled as pressures.
                        .Low_Customized(Index + 33) = Factor * TextLowValue(Index).Text
                        .Up_Customized(Index + 33) = Factor * TextUpValue(Index).Text
                    Next Index
                    Index = 2

                    ' Row 2 fills slot 35 without a factor, like the beta initial value.
                    .Low_Customized(Index + 33) = TextLowValue(Index).Text
                    .Up_Customized(Index + 33) = TextUpValue(Index).Text

                    Index = 3
                    ' Row 3 fills slot 36 and is scaled as a saturation.
                    .Low_Customized(Index + 33) = Factor_Sat * TextLowValue(Index).Text
                    .Up_Customized(Index + 33) = Factor_Sat * TextUpValue(Index).Text


                    ' Checks the bounds against the initial values only when the bounds have not
                    ' yet been shown to the user.
                    If Flag_Bounds_Have_Been_Displayed = False Then
                        Flag_BoundsChanged = False
                        Check_Pc_Bounds(Flag_BoundsChanged)
                    End If
                Case "Pc LET"
                    For Index = 0 To 2
                        ' Rows 0 to 2 map to slots 61 to 63 and are scaled as pressures.
                        .Low_Customized(Index + 61) = Factor * TextPcLETLowValue(Index).Text
                        .Up_Customized(Index + 61) = Factor * TextPcLETUpValue(Index).Text
                    Next Index

                    For Index = 3 To 8
                        ' Rows 3 to 8 map to slots 64 to 69 and are stored unscaled.
                        .Low_Customized(Index + 61) = TextPcLETLowValue(Index).Text
                        .Up_Customized(Index + 61) = TextPcLETUpValue(Index).Text
                    Next Index

                    If Flag_Bounds_Have_Been_Displayed = False Then
                        Flag_BoundsChanged = False
                        Check_Pc_Bounds(Flag_BoundsChanged)
                    End If
            End Select

            ' From here on, errors in the refresh calls no longer reach the numeric-input warning,
            ' and execution simply continues.
            On Error Resume Next

            ' Slot 2 is the working memory that Initial_To_Memory fills from the values stored
            ' above.
            .Memory_Index = 2
            Initial_To_Memory()
            Actualise_Format()
            Actualise_Frames()

            ' The slot is set again so Memory_to_Simul reads slot 2 whatever the refresh calls
            ' left in Memory_Index.
            .Memory_Index = 2
            Memory_to_Simul(Validation)
            ' When the simulation rejects the values, the graph is not redrawn.
            If Validation = False Then Exit Sub
            Indice = 1
            ' The first XY graph is redrawn only if it is currently visible.
            If VAR_DisplayGraph_XY(Indice).Visible Then TPF_Lance_Graph_XY()
        End With
        Exit Sub

InvalidInput:
        ' Reached only from conversion errors raised before the On Error Resume Next, so nothing
        ' past the failing field has been stored.
        VB.MsgBox("Please enter a numeric value in every field.", VB.MsgBoxStyle.Exclamation)
    End Sub

End Class
