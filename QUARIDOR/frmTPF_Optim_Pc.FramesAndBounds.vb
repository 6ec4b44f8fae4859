' Fills the capillary-pressure fitting window from the shared TPF_Optim record and keeps that
' record's customized bounds consistent. Actualise_Frames reads
' VAR_InfoProperties(1).Analytical_Type to pick either the log-beta frame or the Pc LET frame. It
' sizes the form according to the bounds checkbox, divides SI values by Factor_Unit factors for
' display, and formats each value with its own format string. Check_Pc_Bounds works only in SI on
' the same Low_Customized/Up_Customized slots: 33–36 for log-beta and 61–69 for Pc LET. Option
' Compare Text makes every string test below, including the Select Case labels, case-insensitive.
Option Compare Text

Partial Friend Class frmTPF_Optim_Pc
    Inherits System.Windows.Forms.Form

    Public Sub Actualise_Frames()

        ' Navigation.Flag_ActualiseFrames is raised for the whole refresh and lowered only at the
        ' very end, so any code reading it sees True while the controls are being written here.
        Navigation.Flag_ActualiseFrames = True

        'visibilite checkbox GraphPc
        checkGraphPc.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(1).Visible))

        'largeur frames
        Dim W_Form As Integer
        ' With bounds shown, log-beta uses 382/360 and every other type uses 404/380; without
        ' bounds, every type uses 277/257. Child frames later get W_Frame - 6, e.g. 354 for
        ' log-beta with bounds.
        Dim W_Frame As Integer
        ' The width follows the current analytical type, which the Select below also uses to
        ' choose the frame.
        If checkDisplayBounds.CheckState = CheckState.Checked Then
            If VAR_InfoProperties(1).Analytical_Type = "log(X^beta)" Then
                W_Form = 382
                W_Frame = 360
            Else
                W_Form = 404
                W_Frame = 380
            End If
            ' This flag is only ever set to True here, never cleared.
            Flag_Bounds_Have_Been_Displayed = True
        Else
            W_Form = 277
            W_Frame = 257
        End If


        With TPF_Optim
            ' A saturation unit of "0.00" or empty is replaced in TPF_Optim itself, so Factor_Unit
            ' always receives a named unit.
            If .Sat_U = "0.00" Then .Sat_U = "frac."
            If .Sat_U = "" Then .Sat_U = "frac."

            'factor saturation
            Dim Fac_Sat As Double
            ' Saturation values are divided by this factor for display; only the So fields and So
            ' bounds use it.
            Fac_Sat = Factor_Unit("saturation", .Sat_U)

            'frames
            Dim i As Integer
            Dim Fac_Pc As Double
            Dim Val_1 As Double

            ' For any type other than the two labels below, the form width, frames and fields are
            ' left as they were; only the checkbox above and the bound flag change.
            Select Case VAR_InfoProperties(1).Analytical_Type

              Case "log(X^beta)"

                'dimenssion frame
                FrameLogBeta.Width = W_Frame
                Me.Width = W_Form

                ' Me.Controls holds only the form's direct children, and the name test ignores
                ' case, so any direct child whose name contains the prefix is resized.
                For Each MyCtrl As Control In Me.Controls
                    If InStr(MyCtrl.Name, "FrameLogBeta_", CompareMethod.Text) > 0 Then
                        MyCtrl.Width = W_Frame - 6
                    End If
                Next

                'TabStop propertie Grid LowUp Bounds
                For i = 0 To 3
                    ' CheckState is implicitly converted to Boolean, so Checked (1) and
                    ' Indeterminate (2) both give True and Unchecked (0) gives False.
                    TextLowValue(i).TabStop = checkDisplayBounds.CheckState
                    TextUpValue(i).TabStop = checkDisplayBounds.CheckState
                Next

                'unit Pressure
                If .Pc_U = "" Then .Pc_U = "bar"
                ' An empty pressure unit is defaulted to "bar" in TPF_Optim before the combo shows
                ' it and before the factor is taken.
                cboLogbeta_Pressure_U.Text = .Pc_U

                'factor pressure
                Fac_Pc = Factor_Unit("pressure", .Pc_U)

                'frames choice
                FrameLogBeta.Visible = True
                FramePcLET.Visible = False

                'fitting option threhold
                optionLogBeta_Threshold_SMin.Checked = (VAR_LogBetaFit(1).Threshold = "threshold_Smin")
                optionLogBeta_Threshold_SMax.Checked = (VAR_LogBetaFit(1).Threshold = "threshold_Smax")
                optionLogBeta_NoThreshold.Checked = (VAR_LogBetaFit(1).Threshold = "nothreshold")

                'disable frames if no threshold
                FrameLogBeta_Pt.Visible = (VAR_LogBetaFit(1).Threshold <> "nothreshold")
                FrameLogBeta_Beta.Visible = (VAR_LogBetaFit(1).Threshold = "nothreshold")
                FrameLogBeta_So.Visible = FrameLogBeta_Beta.Visible

                'Pc_LogBeta_Po
                checkLogBeta_Po_Fit.CheckState = -CInt(.Pc_LogBeta_Po_Fit)
                ' Stored values are in SI and are divided by the unit factor for display; for
                ' instance, a factor of 100000 turns 250000 into 2.5.
                Val_1 = .Pc_LogBeta_Po_Initial_SI / Fac_Pc
                txtLogBeta_Po_Initial.Text = Format(Val_1, .Pc_LogBeta_Po_Initial_F)
                ' The format string used for this field is stored on the control itself, next to
                ' the formatted text.
                txtLogBeta_Po_Initial.AccessibleDescription = .Pc_LogBeta_Po_Initial_F
                Val_1 = .Pc_LogBeta_Po_Final_SI / Fac_Pc
                txtLogBeta_Po_final.Text = Format(Val_1, .Pc_LogBeta_Po_Final_F)
                txtLogBeta_Po_final.AccessibleDescription = .Pc_LogBeta_Po_Final_F

                'Pc_LogBeta_Pt
                checkLogBeta_Pt_Fit.CheckState = -CInt(.Pc_LogBeta_Pt_Fit)
                Val_1 = .Pc_LogBeta_Pt_Initial_SI / Fac_Pc
                txtLogBeta_Pt_initial.Text = Format(Val_1, .Pc_LogBeta_Pt_Initial_F)
                txtLogBeta_Pt_initial.AccessibleDescription = .Pc_LogBeta_Pt_Initial_F
                Val_1 = .Pc_LogBeta_Pt_Final_SI / Fac_Pc
                txtLogBeta_Pt_final.Text = Format(Val_1, .Pc_LogBeta_Pt_Final_F)
                txtLogBeta_Pt_final.AccessibleDescription = .Pc_LogBeta_Pt_Final_F

                'Pc_LogBeta_Beta
                checkLogBeta_Beta_Fit.CheckState = -CInt(.Pc_LogBeta_Beta_Fit)
                ' Beta is formatted as stored, with no unit factor.
                Val_1 = .Pc_LogBeta_Beta_Initial_SI
                txtLogBeta_beta_initial.Text = Format(Val_1, .Pc_LogBeta_Beta_Initial_F)
                txtLogBeta_beta_initial.AccessibleDescription = .Pc_LogBeta_Beta_Initial_F
                Val_1 = .Pc_LogBeta_Beta_Final_SI
                txtLogBeta_beta_final.Text = Format(Val_1, .Pc_LogBeta_Beta_Final_F)
                txtLogBeta_beta_final.AccessibleDescription = .Pc_LogBeta_Beta_Final_F

                'Pc_LogBeta_So
                checkLogBeta_So_Fit.CheckState = -CInt(.Pc_LogBeta_So_Fit)
                ' So is the only log-beta parameter scaled by the saturation factor.
                Val_1 = .Pc_LogBeta_So_Initial_SI / Fac_Sat
                txtLogBeta_So_initial.Text = Format(Val_1, .Pc_LogBeta_So_Initial_F)
                txtLogBeta_So_initial.AccessibleDescription = .Pc_LogBeta_So_Initial_F
                Val_1 = .Pc_LogBeta_So_Final_SI / Fac_Sat
                txtLogBeta_So_final.Text = Format(Val_1, .Pc_LogBeta_So_Final_F)
                txtLogBeta_So_final.AccessibleDescription = .Pc_LogBeta_So_Final_F

                'Customized bounds LogBeta (Pmax Ptr Beta)
                For i = 0 To 1
                    ' Rows 0 and 1 map to slots 33 and 34, the pressure bounds, so they are
                    ' divided by Fac_Pc just like the Po and Pt fields.
                    TextLowValue(i).Text = Format(.Low_Customized(i + 33) / Fac_Pc, .Low_Customized_F(i + 33))
                    TextUpValue(i).Text = Format(.Up_Customized(i + 33) / Fac_Pc, .Up_Customized_F(i + 33))
                Next

                'Beta 
                i = 2
                ' Row 2 maps to slot 35 (beta) and is shown without any factor.
                TextLowValue(i).Text = Format(.Low_Customized(i + 33), .Low_Customized_F(i + 33))
                TextUpValue(i).Text = Format(.Up_Customized(i + 33), .Up_Customized_F(i + 33))

                'So
                i = 3
                ' Row 3 maps to slot 36 (So) and uses the saturation factor.
                TextLowValue(i).Text = Format(.Low_Customized(i + 33) / Fac_Sat, .Low_Customized_F(i + 33))
                TextUpValue(i).Text = Format(.Up_Customized(i + 33) / Fac_Sat, .Up_Customized_F(i + 33))

                'Customized bounds lowup bounds F (LogBeta) 
                For i = 0 To 3
                    ' Each bound row keeps its own format string, separate from the format strings
                    ' of the initial and final fields.
                    TextLowValue(i).AccessibleDescription = .Low_Customized_F(i + 33)
                    TextUpValue(i).AccessibleDescription = .Up_Customized_F(i + 33)
                Next

              ' Same pattern as log-beta, but this branch uses nine bound rows mapped to slots
              ' 61–69.
              Case "Pc LET"

                'dimenssion frame
                FramePcLET.Width = W_Frame
                Me.Width = W_Form

                For Each MyCtrl As Control In Me.Controls
                    If InStr(MyCtrl.Name, "FramePcLET_", CompareMethod.Text) > 0 Then
                        MyCtrl.Width = W_Frame - 6
                    End If
                Next

                'TabStop propertie Grid LowUp Bounds
                For i = 0 To 8
                    ' The same CheckState-to-Boolean conversion as in the log-beta rows applies to
                    ' all nine rows.
                    TextPcLETLowValue(i).TabStop = checkDisplayBounds.CheckState
                    TextPcLETUpValue(i).TabStop = checkDisplayBounds.CheckState
                Next

                'unit Pressure
                If .Pc_U = "" Then .Pc_U = "bar"
                ' Here the unit goes into the Pc LET combo; TPF_Optim.Pc_U is shared by both
                ' branches.
                cboPcLET_Pressure_U.Text = .Pc_U

                'factor pressure
                Fac_Pc = Factor_Unit("pressure", .Pc_U)

                'frames choice
                FrameLogBeta.Visible = False
                FramePcLET.Visible = True

                'PcLET_Pmax
                checkPcLET_Pmax.CheckState = -CInt(.PcLET_Pmax_Fit)
                ' Pmax, Pt and Pmin are the only Pc LET fields divided by the pressure factor.
                Val_1 = .PcLET_Pmax_Initial_SI / Fac_Pc
                txtPcLET_Pmax_Initial.Text = Format(Val_1, .PcLET_Pmax_Initial_F)
                txtPcLET_Pmax_Initial.AccessibleDescription = .PcLET_Pmax_Initial_F
                Val_1 = .PcLET_Pmax_Final_SI / Fac_Pc
                txtPcLET_Pmax_Final.Text = Format(Val_1, .PcLET_Pmax_Final_F)
                txtPcLET_Pmax_Final.AccessibleDescription = .PcLET_Pmax_Final_F

                'PcLET_Pt
                checkPcLET_Pt.CheckState = -CInt(.PcLET_Pt_Fit)
                Val_1 = .PcLET_Pt_Initial_SI / Fac_Pc
                txtPcLET_Pt_Initial.Text = Format(Val_1, .PcLET_Pt_Initial_F)
                txtPcLET_Pt_Initial.AccessibleDescription = .PcLET_Pt_Initial_F
                Val_1 = .PcLET_Pt_Final_SI / Fac_Pc
                txtPcLET_Pt_Final.Text = Format(Val_1, .PcLET_Pt_Final_F)
                txtPcLET_Pt_Final.AccessibleDescription = .PcLET_Pt_Final_F

                'Lforced
                checkPcLET_Lforced.CheckState = -CInt(.PcLET_Forced_L_Fit)
                ' The L, E and T parameters, forced and spontaneous, are formatted as stored, with
                ' no unit factor.
                txtPcLET_LForced_Initial.Text = Format(.PcLET_Forced_L_Initial_SI, .PcLET_Forced_L_Initial_F)
                txtPcLET_LForced_Initial.AccessibleDescription = .PcLET_Forced_L_Initial_F
                txtPcLET_LForced_Final.Text = Format(.PcLET_Forced_L_Final_SI, .PcLET_Forced_L_Final_F)
                txtPcLET_LForced_Final.AccessibleDescription = .PcLET_Forced_L_Final_F

                'Eforced
                checkPcLET_Eforced.CheckState = -CInt(.PcLET_Forced_E_Fit)
                txtPcLET_EForced_Initial.Text = Format(.PcLET_Forced_E_Initial_SI, .PcLET_Forced_E_Initial_F)
                txtPcLET_EForced_Initial.AccessibleDescription = .PcLET_Forced_E_Initial_F
                txtPcLET_EForced_Final.Text = Format(.PcLET_Forced_E_Final_SI, .PcLET_Forced_E_Final_F)
                txtPcLET_EForced_Final.AccessibleDescription = .PcLET_Forced_E_Final_F

                'Tforced
                checkPcLET_Tforced.CheckState = -CInt(.PcLET_Forced_T_Fit)
                txtPcLET_TForced_Initial.Text = Format(.PcLET_Forced_T_Initial_SI, .PcLET_Forced_T_Initial_F)
                txtPcLET_TForced_Initial.AccessibleDescription = .PcLET_Forced_T_Initial_F
                txtPcLET_TForced_Final.Text = Format(.PcLET_Forced_T_Final_SI, .PcLET_Forced_T_Final_F)
                txtPcLET_TForced_Final.AccessibleDescription = .PcLET_Forced_T_Final_F

                ' For primary drainage, the Pmin and spontaneous frames are disabled and their
                ' boxes are blanked and unchecked on screen only; the TPF_Optim values and Fit
                ' flags stay as they were.
                If VAR_Pc_LETFit(1).LET_Type = "primary_drainage" Then

                    FramePcLET_Pmin.Enabled = False
                    checkPcLET_Pmin.CheckState = CheckState.Unchecked
                    ' The AccessibleDescription of the blanked boxes is not rewritten, so it keeps
                    ' whatever format string it held before.
                    txtPcLET_Pmin_Initial.Text = ""
                    txtPcLET_Pmin_Final.Text = ""

                    FramePcLET_LSpon.Enabled = False
                    checkPcLET_Lspon.CheckState = CheckState.Unchecked
                    txtPcLET_LSpon_Initial.Text = ""
                    txtPcLET_LSpon_Final.Text = ""

                    FramePcLET_ESpon.Enabled = False
                    checkPcLET_Espon.CheckState = CheckState.Unchecked
                    txtPcLET_ESpon_Initial.Text = ""
                    txtPcLET_ESpon_Final.Text = ""

                    FramePcLET_TSpon.Enabled = False
                    checkPcLET_Tspon.CheckState = CheckState.Unchecked
                    txtPcLET_TSpon_Initial.Text = ""
                    txtPcLET_TSpon_Final.Text = ""

                Else


                    'Pmin
                    checkPcLET_Pmin.CheckState = -CInt(.PcLET_Pmin_Fit)
                    ' Pmin is shown in the current pressure unit, like Pmax and Pt.
                    Val_1 = .PcLET_Pmin_Initial_SI / Fac_Pc
                    txtPcLET_Pmin_Initial.Text = Format(Val_1, .PcLET_Pmin_Initial_F)
                    txtPcLET_Pmin_Initial.AccessibleDescription = .PcLET_Pmin_Initial_F
                    Val_1 = .PcLET_Pmin_Final_SI / Fac_Pc
                    txtPcLET_Pmin_Final.Text = Format(Val_1, .PcLET_Pmin_Final_F)
                    txtPcLET_Pmin_Final.AccessibleDescription = .PcLET_Pmin_Final_F

                    'Lspon
                    checkPcLET_Lspon.CheckState = -CInt(.PcLET_Spontaneous_L_Fit)
                    ' The spontaneous L, E and T blocks mirror the forced ones above them.
                    txtPcLET_LSpon_Initial.Text = Format(.PcLET_Spontaneous_L_Initial_SI, .PcLET_Spontaneous_L_Initial_F)
                    txtPcLET_LSpon_Initial.AccessibleDescription = .PcLET_Spontaneous_L_Initial_F
                    txtPcLET_LSpon_Final.Text = Format(.PcLET_Spontaneous_L_Final_SI, .PcLET_Spontaneous_L_Final_F)
                    txtPcLET_LSpon_Final.AccessibleDescription = .PcLET_Spontaneous_L_Final_F

                    'Espon
                    checkPcLET_Espon.CheckState = -CInt(.PcLET_Spontaneous_E_Fit)
                    txtPcLET_ESpon_Initial.Text = Format(.PcLET_Spontaneous_E_Initial_SI, .PcLET_Spontaneous_E_Initial_F)
                    txtPcLET_ESpon_Initial.AccessibleDescription = .PcLET_Spontaneous_E_Initial_F
                    txtPcLET_ESpon_Final.Text = Format(.PcLET_Spontaneous_E_Final_SI, .PcLET_Spontaneous_E_Final_F)
                    txtPcLET_ESpon_Final.AccessibleDescription = .PcLET_Spontaneous_E_Final_F

                    'Tspon
                    checkPcLET_Tspon.CheckState = -CInt(.PcLET_Spontaneous_T_Fit)
                    txtPcLET_TSpon_Initial.Text = Format(.PcLET_Spontaneous_T_Initial_SI, .PcLET_Spontaneous_T_Initial_F)
                    txtPcLET_TSpon_Initial.AccessibleDescription = .PcLET_Spontaneous_T_Initial_F
                    txtPcLET_TSpon_Final.Text = Format(.PcLET_Spontaneous_T_Final_SI, .PcLET_Spontaneous_T_Final_F)
                    txtPcLET_TSpon_Final.AccessibleDescription = .PcLET_Spontaneous_T_Final_F

                End If


                'Customized bounds Pc LET First Pcmax Pt Pmin
                For i = 0 To 2
                    ' Rows 0–2 map to slots 61–63 (Pmax, Pt, Pmin) and are divided by Fac_Pc;
                    ' these rows are filled even when the Pmin frame is disabled.
                    TextPcLETLowValue(i).Text = Format(.Low_Customized(i + 61) / Fac_Pc, .Low_Customized_F(i + 61))
                    TextPcLETUpValue(i).Text = Format(.Up_Customized(i + 61) / Fac_Pc, .Up_Customized_F(i + 61))
                Next

                'Other Parameters
                For i = 3 To 8
                    ' Rows 3–8 map to slots 64–69, the forced then spontaneous L, E and T, and are
                    ' shown unscaled.
                    TextPcLETLowValue(i).Text = Format(.Low_Customized(i + 61), .Low_Customized_F(i + 61))
                    TextPcLETUpValue(i).Text = Format(.Up_Customized(i + 61), .Up_Customized_F(i + 61))
                Next

                'Customized bounds lowup bounds F (Pc LET) 
                For i = 0 To 8
                    ' All nine bound rows receive their format strings, whatever the drainage
                    ' type.
                    TextPcLETLowValue(i).AccessibleDescription = .Low_Customized_F(i + 61)
                    TextPcLETUpValue(i).AccessibleDescription = .Up_Customized_F(i + 61)
                Next

            End Select

        End With

        ' The flag is lowered only when the routine runs to this line.
        Navigation.Flag_ActualiseFrames = False

    End Sub

    ''' <summary>
    ''' For each parameter whose Fit flag is True, pulls the customized bounds of the current
    ''' analytical type outward until the SI initial value lies between them. chgmt starts False and
    ''' becomes True if any bound moved. Parameters that are not fitted, and the slots of the other
    ''' type, are left untouched. Example: with an initial value of 200000 and a low bound of
    ''' 300000, the low bound becomes 100000; an up bound of 150000 becomes 300000. An initial value
    ''' of 0 sets a moved bound to 0. The text boxes are not updated here; Actualise_Frames formats
    ''' these same slots into them.
    ''' </summary>
    Private Sub Check_Pc_Bounds(Optional ByRef chgmt As Boolean = False)


        ' chgmt is Optional ByRef, so a caller that omits it gets no report, and the bounds are
        ' still changed.
        chgmt = False

        With TPF_Optim

            Select Case VAR_InfoProperties(1).Analytical_Type

              Case "log(X^beta)"

                'LogBeta
                'Po
                If .Pc_LogBeta_Po_Fit = True Then
                    ' A low bound equal to the initial value is accepted; only a strictly greater
                    ' one is replaced, by half the initial value.
                    If .Low_Customized(33) > .Pc_LogBeta_Po_Initial_SI Then
                        .Low_Customized(33) = 0.5 * .Pc_LogBeta_Po_Initial_SI
                        chgmt = True
                    End If
                    ' Likewise, an up bound is replaced by 1.5 times the initial value only when
                    ' it is strictly below it.
                    If .Up_Customized(33) < .Pc_LogBeta_Po_Initial_SI Then
                        .Up_Customized(33) = 1.5 * .Pc_LogBeta_Po_Initial_SI
                        chgmt = True
                    End If
                End If

                'Pt
                If .Pc_LogBeta_Pt_Fit = True Then
                    ' Slot 34 holds Pt, in SI like slot 33, because Actualise_Frames divides both
                    ' by the pressure factor for display.
                    If .Low_Customized(34) > .Pc_LogBeta_Pt_Initial_SI Then
                        .Low_Customized(34) = 0.5 * .Pc_LogBeta_Pt_Initial_SI
                        chgmt = True
                    End If
                    If .Up_Customized(34) < .Pc_LogBeta_Pt_Initial_SI Then
                        .Up_Customized(34) = 1.5 * .Pc_LogBeta_Pt_Initial_SI
                        chgmt = True
                    End If
                End If

                'Beta
                If .Pc_LogBeta_Beta_Fit = True Then
                    ' Slot 35 is beta; the same 0.5/1.5 rule applies even though beta is unitless.
                    If .Low_Customized(35) > .Pc_LogBeta_Beta_Initial_SI Then
                        .Low_Customized(35) = 0.5 * .Pc_LogBeta_Beta_Initial_SI
                        chgmt = True
                    End If
                    If .Up_Customized(35) < .Pc_LogBeta_Beta_Initial_SI Then
                        .Up_Customized(35) = 1.5 * .Pc_LogBeta_Beta_Initial_SI
                        chgmt = True
                    End If
                End If

                'So
                If .Pc_LogBeta_So_Fit = True Then
                    ' Slot 36 is So, stored in SI saturation; its display later divides by
                    ' Fac_Sat.
                    If .Low_Customized(36) > .Pc_LogBeta_So_Initial_SI Then
                        .Low_Customized(36) = 0.5 * .Pc_LogBeta_So_Initial_SI
                        chgmt = True
                    End If
                    If .Up_Customized(36) < .Pc_LogBeta_So_Initial_SI Then
                        .Up_Customized(36) = 1.5 * .Pc_LogBeta_So_Initial_SI
                        chgmt = True
                    End If
                End If

              ' Slots 61–69 follow the row order used by the Pc LET bound grid in
              ' Actualise_Frames.
              Case "Pc LET"

                'Pc LET
                'Pmax
                If .PcLET_Pmax_Fit = True Then
                    If .Low_Customized(61) > .PcLET_Pmax_Initial_SI Then
                        .Low_Customized(61) = 0.5 * .PcLET_Pmax_Initial_SI
                        chgmt = True
                    End If
                    If .Up_Customized(61) < .PcLET_Pmax_Initial_SI Then
                        .Up_Customized(61) = 1.5 * .PcLET_Pmax_Initial_SI
                        chgmt = True
                    End If
                End If

                'Pt
                If .PcLET_Pt_Fit = True Then
                    If .Low_Customized(62) > .PcLET_Pt_Initial_SI Then
                        .Low_Customized(62) = 0.5 * .PcLET_Pt_Initial_SI
                        chgmt = True
                    End If
                    If .Up_Customized(62) < .PcLET_Pt_Initial_SI Then
                        .Up_Customized(62) = 1.5 * .PcLET_Pt_Initial_SI
                        chgmt = True
                    End If
                End If

                'Pmin
                If .PcLET_Pmin_Fit = True Then
                    ' Pmin is checked whenever its Fit flag is True, whatever the LET type; the
                    ' primary-drainage case only unchecks the box on screen.
                    If .Low_Customized(63) > .PcLET_Pmin_Initial_SI Then
                        .Low_Customized(63) = 0.5 * .PcLET_Pmin_Initial_SI
                        chgmt = True
                    End If
                    If .Up_Customized(63) < .PcLET_Pmin_Initial_SI Then
                        .Up_Customized(63) = 1.5 * .PcLET_Pmin_Initial_SI
                        chgmt = True
                    End If
                End If

                'L_Forced
                If .PcLET_Forced_L_Fit = True Then
                    ' Slots 64–66 are the forced L, E and T, handled by the same half and
                    ' one-and-a-half rule.
                    If .Low_Customized(64) > .PcLET_Forced_L_Initial_SI Then
                        .Low_Customized(64) = 0.5 * .PcLET_Forced_L_Initial_SI
                        chgmt = True
                    End If
                    If .Up_Customized(64) < .PcLET_Forced_L_Initial_SI Then
                        .Up_Customized(64) = 1.5 * .PcLET_Forced_L_Initial_SI
                        chgmt = True
                    End If
                End If

                'E_Forced
                If .PcLET_Forced_E_Fit = True Then
                    If .Low_Customized(65) > .PcLET_Forced_E_Initial_SI Then
                        .Low_Customized(65) = 0.5 * .PcLET_Forced_E_Initial_SI
                        chgmt = True
                    End If
                    If .Up_Customized(65) < .PcLET_Forced_E_Initial_SI Then
                        .Up_Customized(65) = 1.5 * .PcLET_Forced_E_Initial_SI
                        chgmt = True
                    End If
                End If

                'T_Forced
                If .PcLET_Forced_T_Fit = True Then
                    If .Low_Customized(66) > .PcLET_Forced_T_Initial_SI Then
                        .Low_Customized(66) = 0.5 * .PcLET_Forced_T_Initial_SI
                        chgmt = True
                    End If
                    If .Up_Customized(66) < .PcLET_Forced_T_Initial_SI Then
                        .Up_Customized(66) = 1.5 * .PcLET_Forced_T_Initial_SI
                        chgmt = True
                    End If
                End If

                'L_Spontaneous
                If .PcLET_Spontaneous_L_Fit = True Then
                    ' Slots 67–69 are the spontaneous L, E and T; each pair of tests sets chgmt
                    ' independently, so one call can move both bounds of a parameter.
                    If .Low_Customized(67) > .PcLET_Spontaneous_L_Initial_SI Then
                        .Low_Customized(67) = 0.5 * .PcLET_Spontaneous_L_Initial_SI
                        chgmt = True
                    End If
                    If .Up_Customized(67) < .PcLET_Spontaneous_L_Initial_SI Then
                        .Up_Customized(67) = 1.5 * .PcLET_Spontaneous_L_Initial_SI
                        chgmt = True
                    End If
                End If

                'E_Spontaneous
                If .PcLET_Spontaneous_E_Fit = True Then
                    If .Low_Customized(68) > .PcLET_Spontaneous_E_Initial_SI Then
                        .Low_Customized(68) = 0.5 * .PcLET_Spontaneous_E_Initial_SI
                        chgmt = True
                    End If
                    If .Up_Customized(68) < .PcLET_Spontaneous_E_Initial_SI Then
                        .Up_Customized(68) = 1.5 * .PcLET_Spontaneous_E_Initial_SI
                        chgmt = True
                    End If
                End If

                'T_Spontaneous
                If .PcLET_Spontaneous_T_Fit = True Then
                    ' This is the last slot in the Pc LET range; slots outside 33–36 and 61–69 are
                    ' never touched by this routine.
                    If .Low_Customized(69) > .PcLET_Spontaneous_T_Initial_SI Then
                        .Low_Customized(69) = 0.5 * .PcLET_Spontaneous_T_Initial_SI
                        chgmt = True
                    End If
                    If .Up_Customized(69) < .PcLET_Spontaneous_T_Initial_SI Then
                        .Up_Customized(69) = 1.5 * .PcLET_Spontaneous_T_Initial_SI
                        chgmt = True
                    End If
                End If

            End Select

        End With

    End Sub

End Class
