' Derives per-block-time quantities for a centrifuge experiment form and fills its block-time
' grid. Capillary number and capillary pressure are computed from values held in TPF_flow and
' GEN_Defaut, and each checks its inputs first. Event handlers convert the entered angle to SI,
' resize and number the grid rows, and call Validate_Renamed when the form deactivates. The speed
' button splits the recorded speed-versus-time series into plateaus of near-constant speed. It
' writes one grid row per plateau, giving its duration and mean speed in display units.
Option Compare Text
Option Strict Off
Option Explicit On

Partial Friend Class frmTPF_Exper_BlocTimes
    Inherits System.Windows.Forms.Form


    Private Sub Calculate_CapillaryNumber()

        ' Any runtime error is ignored and execution moves to the next statement.
        On Error Resume Next

        Dim i As Integer
        Dim Local_Msg As String

        Local_Msg = vbNullString
        ' Every failed check adds a line, so all missing inputs are reported together. Outlet
        ' pressure may be zero, but the other inputs must be strictly positive.
        If GEN_Defaut.Sample.Permeability_Abs_SI <= 0 Then Local_Msg = "Absolute permeability" & vbCrLf
        If GEN_Defaut.Sample.Length_SI <= 0 Then Local_Msg = Local_Msg & "Sample length" & vbCrLf
        If TPF_flow.ExternalPressure_SI < 0 Then Local_Msg = Local_Msg & "Outlet pressure" & vbCrLf
        If TPF_flow.IFT_SI <= 0 Then Local_Msg = Local_Msg & "interfacial tension" & vbCrLf

        ' When any input is missing, the message is shown and CapillaryNumber_SI is left as it
        ' was.
        If Local_Msg <> vbNullString Then
            Local_Msg = "Data missing for capillary number calculation:" & vbCrLf & Local_Msg

            MsgBox(Local_Msg)
            Exit Sub
        End If


        With TPF_flow
            For i = 1 To .BlocTime_Nb
                ' The result is |k·(BlocTime_2_SI(i) − outlet pressure) / (IFT·L·cos θ)|. For
                ' example, with k=1e-13, a pressure difference of 1e5, IFT=0.03, L=0.05 and θ=0,
                ' this gives 1e-8/1.5e-3 ≈ 6.7e-6.
                .CapillaryNumber_SI(i) = Math.Abs(GEN_Defaut.Sample.Permeability_Abs_SI * (.BlocTime_2_SI(i) - .ExternalPressure_SI) / (.IFT_SI * GEN_Defaut.Sample.Length_SI * Math.Cos(.Theta_SI)))

            Next
        End With
    End Sub

    ''' <summary>
    ''' The message is returned through the ByRef argument instead of being displayed. The caller
    ''' gets an empty string when the calculation ran.
    ''' </summary>
    Private Sub Calculate_CapillaryPressureInletFace(ByRef Local_Msg As String)
        On Error Resume Next

        Dim i As Integer
        With TPF_flow
            Local_Msg = vbNullString
            If GEN_Defaut.RefFluid.Density_SI <= 0 Then Local_Msg = GEN_Defaut.RefFluid.Name & " density" & vbCrLf
            If GEN_Defaut.NonRefFluid.Density_SI <= 0 Then Local_Msg = Local_Msg & GEN_Defaut.NonRefFluid.Name & " density" & vbCrLf
            If .Centri_RadiusMax_SI <= 0 Then Local_Msg = Local_Msg & "centrifuge maximum radius" & vbCrLf
            If .Centri_RadiusMin_SI <= 0 Then Local_Msg = Local_Msg & "centrifuge minimum radius" & vbCrLf

            If Local_Msg <> vbNullString Then
                Local_Msg = "Data missing for capillary pressure calculation:" & vbCrLf & Local_Msg
                Exit Sub
            End If

            ' Each value is |Δρ|·(Rmax² − Rmin²)·BlocTime_6_SI(i)²/2, and it uses the absolute
            ' density difference of the reference and non-reference fluids.
            For i = 1 To .BlocTime_Nb
                .CapillaryPressure_SI(i) = Math.Abs(GEN_Defaut.RefFluid.Density_SI - GEN_Defaut.NonRefFluid.Density_SI) * _
                                        (Math.Pow(.Centri_RadiusMax_SI, 2) - Math.Pow(.Centri_RadiusMin_SI, 2)) * Math.Pow(.BlocTime_6_SI(i), 2) / 2
            Next
        End With
    End Sub
    Private Sub txtTheta_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTheta.Enter
        GEN_Fonctions.SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtTheta_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTheta.Validating
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        ' The unit is stored before the numeric check, so a change of unit is kept even when the
        ' text is not a number.
        TPF_flow.Theta_U = cboUnit_Theta.Text
        If Not loIsNumeric(txtTheta.Text) Then Exit Sub
        Value = CDbl(txtTheta.Text)

        ' The entered value is kept in display units, and only the SI copy is scaled by the angle
        ' unit factor.
        TPF_flow.Theta_SI = Value * Factor_Unit("angle", TPF_flow.Theta_U)

        ' The text box is reformatted with Theta_F, and that format string is also stored in
        ' AccessibleDescription.
        txtTheta.Text = Format$(Value, TPF_flow.Theta_F)
        txtTheta.AccessibleDescription = TPF_flow.Theta_F

    End Sub

    Private Sub txtNbBlockTimes_ValueChanged(sender As Object, e As EventArgs) Handles txtNbBlockTimes.ValueChanged

        Dim i As Integer

        ' Changes made while frames are refreshing or the form is initializing are ignored, so
        ' filling the grid in code does not resize it.
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub


        On Error Resume Next
        With flextable
            ' Row headers are numbered from 1, so row index 0 shows "1".
            .RowCount = CShort(txtNbBlockTimes.Value)
            For i = 0 To .RowCount
                .Rows(i).HeaderCell.Value = (i + 1).ToString
            Next i
        End With
    End Sub
    Private Sub frmTPF_Exper_BlocTimes_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate


        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub

        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

        ' Validation runs only when none of the form's direct controls is the active control.
        For Each ctrl As Control In Me.Controls
            If ctrl Is Me.ActiveControl Then Exit Sub
        Next

        Validate_Renamed()
    End Sub


    Private Sub BtnGetBTFromSpeed_Click(sender As Object, e As EventArgs) Handles BtnGetBTFromSpeed.Click

        Dim msg As String = ""

        ' Index 67 is the centrifuge speed series, and the button does nothing until it has
        ' points.
        If VAR_DataPoints(67).NbPoints <= 0 Then
            msg = "Please load Speed(t) data first."
            MessageBox.Show(msg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If


        With TPF_flow
            If .BlocTime_Nb > 0 Then
                Dim res As DialogResult
                res = MessageBox.Show("Current blocktimes will be erased. Do you want to continue?", "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2)

                If res = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                Else
                    ' After confirmation, every per-block-time array is cut down to a single
                    ' element at index 0.
                    .BlocTime_Nb = 0
                    ReDim .BlocTime_1_SI(.BlocTime_Nb)
                    ReDim .BlocTime_1_Cor_SI(.BlocTime_Nb)
                    ReDim .BlocTime_1_NoCor_SI(.BlocTime_Nb)
                    ReDim .BlocTime_2_SI(.BlocTime_Nb)
                    ReDim .BlocTime_3_SI(.BlocTime_Nb)
                    ReDim .BlocTime_4_SI(.BlocTime_Nb)
                    ReDim .BlocTime_5_SI(.BlocTime_Nb)
                    ReDim .BlocTime_6_SI(.BlocTime_Nb)
                    ReDim .BlocTime_6_NoCor_SI(.BlocTime_Nb)
                    ReDim .BlocTime_7(.BlocTime_Nb)
                    ReDim .BlocTime_8_SI(.BlocTime_Nb)
                    ReDim .BlocTime_9_SI(.BlocTime_Nb)
                    ReDim .BlocTime_10_SI(.BlocTime_Nb)
                    ReDim .BlocTime_11_SI(.BlocTime_Nb)
                    ReDim .BlocTime_12_SI(.BlocTime_Nb)
                    ReDim .BlocTime_13_SI(.BlocTime_Nb)
                    ReDim .BondNumber_SI(.BlocTime_Nb)
                    ReDim .CapillaryNumber_SI(.BlocTime_Nb)
                    ReDim .CapillaryPressure_SI(.BlocTime_Nb)
                    ReDim .RapoportNumber_SI(.BlocTime_Nb)
                End If
            End If
            Dim varIndex As Integer = 67 ' centriSpeed data point
            With VAR_DataPoints(varIndex)

                Dim result As New List(Of StepInfo)()

                ' A new plateau begins only when a point and the three points after it all differ
                ' from the current plateau's speed by more than 5%. This keeps single outliers
                ' from splitting a step.
                Dim tolerance As Double = 0.05
                Dim current As StepInfo = Nothing
                Dim prevPoint As Double
                Dim recognizedVar As Double
                Dim minElementInStep As Integer = 5
                Dim newStepFlag As Boolean = False
                prevPoint = .Values_SI(2, 0)

                For i As Integer = 0 To .NbPoints - 1
                    recognizedVar = .Values_SI(2, i)

                    If current Is Nothing Then
                        current = New StepInfo With {
                        .StartTime = VAR_DataPoints(varIndex).Values_SI(1, i),
                        .StartRPM = recognizedVar,
                        .DataPointsCount = 1,
                        .RPM_Sum = recognizedVar
                    }

                    Else
                        current.DataPointsCount += 1
                        current.RPM_Sum += recognizedVar
                    End If

                    ' A zero reference speed is replaced by 1 to avoid dividing by zero in the
                    ' relative deviation.
                    If current.StartRPM = 0.0 Then
                        current.StartRPM = 1.0
                    End If

                    ' A zero sample is also treated as 1, so a plateau that opens at a zero speed
                    ' gets 1 as its reference speed.
                    If recognizedVar = 0.0 Then
                        recognizedVar = 1.0
                    End If

                    ' Consider still points until reach a new step. Some points can deviates a little from the average RPM value.
                    If i < .NbPoints - 3 Then
                        ' Example with a reference of 1000: the values 1060, 1070, 1080 and 1090
                        ' each differ by 6–9%, so the step closes at point i. The value 1060 alone
                        ' followed by 1000 would not close it.
                        If Math.Abs((recognizedVar - current.StartRPM) / current.StartRPM) > tolerance And
                           Math.Abs((.Values_SI(2, i + 1) - current.StartRPM) / current.StartRPM) > tolerance And
                           Math.Abs((.Values_SI(2, i + 2) - current.StartRPM) / current.StartRPM) > tolerance And
                           Math.Abs((.Values_SI(2, i + 3) - current.StartRPM) / current.StartRPM) > tolerance Then
                            newStepFlag = True
                        End If
                    ElseIf i = .NbPoints - 1 Then
                        newStepFlag = True
                    End If


                    If newStepFlag Then
                        ' The step's length runs from its first time to the time of the breaking
                        ' point. The breaking point is already counted in the closing step's
                        ' average.
                        current.Length = .Values_SI(1, i) - current.StartTime
                        current.StartRPM = current.RPM_Sum / current.DataPointsCount
                        result.Add(current)
                        ' The next step starts at the following sample with empty counters, and it
                        ' is filled as the next iteration adds points to it.
                        current = New StepInfo() With {
                    .StartTime = VAR_DataPoints(varIndex).Values_SI(1, i + 1),
                    .StartRPM = recognizedVar,
                    .DataPointsCount = 0,
                    .RPM_Sum = 0
                }
                        newStepFlag = False
                    End If

                    prevPoint = recognizedVar
                Next

                ' Save last step if longer than minElementInStep
                If current IsNot Nothing AndAlso current.DataPointsCount >= minElementInStep Then
                    current.Length = .Values_SI(1, .NbPoints) - current.StartTime
                    current.StartRPM = current.RPM_Sum / current.DataPointsCount
                    result.Add(current)
                End If


                ' Remove steps of 0 length
                Dim currentIndex As Integer
                ' The list is walked backwards so that removing an entry does not shift the
                ' entries still to be checked.
                For currentIndex = result.Count - 1 To 0 Step -1
                    If result(currentIndex).Length = 0 Then
                        result.RemoveAt(currentIndex)
                    End If
                Next


                ' Update flextable
                flextable.Rows.Clear()
                Dim j As Integer = 1
                Dim time As Double
                Dim speed As Double
                For Each s As StepInfo In result
                    ' SI values are divided by the unit factors to show the duration and the mean
                    ' speed in the grid's chosen units.
                    time = s.Length / Factor_Unit("time", TPF_Defaut.TPF_flow.BlocTime_UnitTime)
                    speed = s.StartRPM / Factor_Unit("Speed", TPF_Defaut.TPF_flow.BlocTime_UnitSpeed)
                    Dim index As Integer = flextable.Rows.Add(Format$(time, TPF_Defaut.TPF_flow.BT_Time_F), Format$(speed, "0.0"))
                    flextable.Rows(index).HeaderCell.Value = j.ToString()
                    j += 1
                Next

            End With

            ' The rows hold step durations, so the times are marked as incremental and the speed
            ' is taken from the second source option.
            OptionTimeIncremental.Checked = True
            OptionTimeCumulative.Checked = False
            OptionCentriSpeedFrom(0).Checked = False
            OptionCentriSpeedFrom(1).Checked = True
        End With
    End Sub


End Class
''' <summary>
''' This class holds one detected speed plateau. StartRPM holds the reference speed while the step
''' is built, and the step's mean speed once it is closed.
''' </summary>
Public Class StepInfo
    Public StartTime As Double
    Public StartRPM As Double
    Public Length As Double
    Public DataPointsCount As Integer
    ''' <summary>
    ''' RPM_Sum and DataPointsCount are kept together so that the mean is their ratio.
    ''' </summary>
    Public RPM_Sum As Double

End Class
