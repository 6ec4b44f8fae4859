' Builds the routing tags for the panel's tubing controls and refreshes the measurement frames
' from the acquisition channels. Association_Vannes_Tubings lists every pairing of an inlet valve
' with an outlet valve, then appends each pairing's name, tab-separated, to the Tag of the tubing
' controls selected for it. Actualise_Frames positions the outlet-pressure labels and rewrites
' each frame's caption, value text, format and visibility from Channel(1..9).
' Actualise_Frames_DAQ_Loop repeats only the value conversion and text update. Both refresh
' routines convert SI values with Factor_Unit and Shift_Unit and keep
' Navigation.Flag_ActualiseFrames True while they run.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Windows.Forms


Partial Friend Class frmATAP_Panel
    Inherits System.Windows.Forms.Form


    '--------------------------------
    'CONNECTIONS MODULES
    'point de measure
    '--------------------------------

    '-------------------------------------------------------------

    Private Sub Association_Vannes_Tubings()

        ' Indices 1 to 16 hold the pairings and index 0 is unused; each entry reads inlet-outlet,
        ' e.g. Vanne_In_B0-Vanne_Out_A1.
        Dim Connection(16) As String
        Dim Ctrl As Control

        ' Tags are rebuilt by appending, so they are emptied first; under Option Compare Text the
        ' Name test ignores case.
        For Each Ctrl In Controls
            If Ctrl.Name = "Tubing" Then Ctrl.Tag = ""
        Next Ctrl
        '-------------------------------------------------------------
        K = 0
        For J = 0 To 1 Step 1
            For I = 0 To 1 Step 1
                K = K + 1 : Connection(K) = "Vanne_In_B" & CStr(J) & "-Vanne_Out_B" & CStr(I)
                K = K + 1 : Connection(K) = "Vanne_In_B" & CStr(J) & "-Vanne_Out_A" & CStr(I)
            Next I
        Next J
        For J = 0 To 1 Step 1
            For I = 0 To 1 Step 1
                K = K + 1 : Connection(K) = "Vanne_In_A" & CStr(J) & "-Vanne_Out_B" & CStr(I)
                K = K + 1 : Connection(K) = "Vanne_In_A" & CStr(J) & "-Vanne_Out_A" & CStr(I)
            Next I
        Next J
        '-------------------------------------------------------------
        With Tubing(0)
            ' Each inlet's tubing receives its own block of four pairings; every name is preceded
            ' by a tab, so a tag starts with a tab.
            For J = 1 To 4 Step 1 : .Tag = .Tag & vbTab & Connection(J) : Next J
        End With
        '------------------------------------------------------------------------
        With Tubing(7)
            For J = 5 To 8 Step 1 : .Tag = .Tag & vbTab & Connection(J) : Next J
        End With
        '------------------------------------------------------------------------
        With Tubing(4)
            For J = 9 To 12 Step 1 : .Tag = .Tag & vbTab & Connection(J) : Next J
        End With
        '------------------------------------------------------------------------
        With Tubing(11)
            For J = 13 To 16 Step 1 : .Tag = .Tag & vbTab & Connection(J) : Next J
        End With
        '------------------------------------------------------------------------
        For J = 1 To 16 Step 1
            For I = 0 To 1
                '------------------------------------------------------------------------
                If InStr(Connection(J), "Vanne_In_B" & CStr(I), CompareMethod.Text) > 0 And InStr(Connection(J), "Vanne_Out_B" & CStr(I), CompareMethod.Text) = 0 Then
                    For K = 2 To 3 Step 1
                        With Tubing(K + I * 7)
                            .Tag = .Tag & vbTab & Connection(J)
                        End With
                    Next K
                End If
                ' A pairing ending at this outlet always takes segment 1+7I. Segments 2+7I and
                ' 3+7I are added only when the inlet is not In_B of the same side, so In_B0-Out_B0
                ' uses segment 1 alone.
                If InStr(Connection(J), "Vanne_Out_B" & CStr(I), CompareMethod.Text) > 0 Then
                    K = 1
                    With Tubing(K + I * 7)
                        .Tag = .Tag & vbTab & Connection(J)
                    End With
                    If InStr(Connection(J), "Vanne_In_B" & CStr(I), CompareMethod.Text) = 0 Then
                        For K = 2 To 3 Step 1
                            With Tubing(K + I * 7)
                                .Tag = .Tag & vbTab & Connection(J)
                            End With
                        Next K
                    End If
                End If
                '---------------------------------------------------------------------
                If InStr(Connection(J), "Vanne_In_A" & CStr(I), CompareMethod.Text) > 0 And InStr(Connection(J), "Vanne_Out_A" & CStr(I), CompareMethod.Text) = 0 Then
                    For K = 4 To 5 Step 1
                        With Tubing(K + I * 7)
                            .Tag = .Tag & vbTab & Connection(J)
                        End With
                    Next K
                End If
                If InStr(Connection(J), "Vanne_Out_A" & CStr(I), CompareMethod.Text) > 0 Then
                    K = 6
                    With Tubing(K + I * 7)
                        .Tag = .Tag & vbTab & Connection(J)
                    End With
                    If InStr(Connection(J), "Vanne_In_A" & CStr(I), CompareMethod.Text) = 0 Then
                        For K = 4 To 5 Step 1
                            With Tubing(K + I * 7)
                                .Tag = .Tag & vbTab & Connection(J)
                            End With
                        Next K
                    End If
                End If
                '------------------------------------------------------------------------------
            Next I
        Next J
        '-------------------------------------------------------
    End Sub

    Public Sub Actualise_Format()

    End Sub

    Public Sub Actualise_Frames()

        Dim Units As String
        Dim Txt As String
        Dim Label As String
        Dim Value As Double

        ' Stays True for the whole refresh and is set back to False at the end.
        Navigation.Flag_ActualiseFrames = True

        'affichage des pressions de sortie
        For I = 0 To 2 Step 2
            ' Only FrameP(0) and FrameP(2) get a Label_P placed here; a visible frame has its
            ' label centred about 26.67 pixels above its top.
            With FrameP(I)
                If .Visible = True Then
                    Label_P(I).Top = CInt(.Top - 26.666666666666668)
                    Label_P(I).Left = CInt(.Left + (.Width) / 2 - Label_P(I).Width / 2)
                Else
                    Label_P(I).Top = .Top
                    ' CSng(True) is -1. For I=0 the label's right edge therefore lines up with the
                    ' frame's right edge (Left = frame.Left + frame.Width - label.Width). For I=2
                    ' the label's left edge lines up with frame.Left.
                    Label_P(I).Left = CInt(-CSng(I = 0) * (.Left + (.Width) - Label_P(I).Width) - CSng(I = 2) * (.Left))
                End If
            End With
        Next

        For I = 1 To DAQ.Total_NumberChannels Step 1
            With Channel(I)
                'affichage sur la partie superieur + generate the frames values
                If .Value_U = "celsius" Then Units = "°C" Else Units = .Value_U
                ' Factor_Unit gives the divisor from SI to the chosen unit. A zero or negative
                ' factor is shown as an error caption and replaced by 1, so the division below
                ' still runs.
                Value = Factor_Unit(.TypeMeasure, .Value_U)
                If Value <= 0 Then
                    Units = "error in unit"
                    Value = 1
                End If

                If .Actif Then
                    ' Channel 9's caption carries only the units.
                    If I = 9 Then Label = "(" & Units & ")" Else Label = .Name & " (" & Units & ")"
                    ' Displayed value = Value_SI / factor - shift. For example, with factor 1000
                    ' and shift 0, a Value_SI of 250000 shows as 250, formatted with Value_F.
                    Txt = Format(Channel(I).Value_SI / Value - Shift_Unit(.TypeMeasure, .Value_U, 0), .Value_F)
                Else
                    Label = .Name : Txt = ""
                End If

                ' Channels 1-6 map to FrameP(0..5) and txtP(0..5), 7 to the separator, 8 to
                ' temperature and 9 to the gasometer; higher channel numbers are not displayed.
                ' The format string is kept in AccessibleDescription, and an inactive channel's
                ' textbox is hidden.
                Select Case I
                    Case 1 To 6
                        FrameP(I - 1).Text = Label : txtP(I - 1).Text = Txt : txtP(I - 1).AccessibleDescription = .Value_F
                        txtP(I - 1).Visible = .Actif
                    Case 7
                        FrameSeparateur.Text = Label : txtSeparateur.Text = Txt : txtSeparateur.AccessibleDescription = .Value_F
                        txtSeparateur.Visible = .Actif
                    Case 8
                        FrameTemp.Text = Label : txtTemp.Text = Txt : txtTemp.AccessibleDescription = .Value_F
                        txtTemp.Visible = .Actif
                    Case 9
                        FrameGasometr.Text = Label : txtGasometr.Text = Txt : txtGasometr.AccessibleDescription = .Value_F
                        txtGasometr.Visible = .Actif
                End Select
            End With
        Next I

        Navigation.Flag_ActualiseFrames = False
    End Sub

    ''' <summary>
    ''' Lighter refresh that recomputes only the value text. Captions, formats, label positions and
    ''' visibility keep what Actualise_Frames last set.
    ''' </summary>
    Public Sub Actualise_Frames_DAQ_Loop()
        Dim Txt As String
        Dim Value As Double
        Dim Units As Double

        Navigation.Flag_ActualiseFrames = True

        For I = 1 To DAQ.Total_NumberChannels Step 1
            With Channel(I)
                'mise a jour des frames
                Units = Factor_Unit(.TypeMeasure, .Value_U)
                ' Units holds the conversion factor here; a non-positive factor silently falls
                ' back to 1 with no error caption.
                If Units <= 0 Then Units = 1

                If .Actif Then
                    Value = Channel(I).Value_SI / Units - Shift_Unit(.TypeMeasure, .Value_U, 0)
                    Txt = Format(Value, .Value_F)
                Else
                    Txt = ""
                End If

                Select Case I
                    Case 1 To 6 : txtP(I - 1).Text = Txt
                    Case 7 : txtSeparateur.Text = Txt
                    Case 8 : txtTemp.Text = Txt
                    Case 9 : txtGasometr.Text = Txt
                End Select
            End With
        Next I

        Navigation.Flag_ActualiseFrames = False
    End Sub

End Class
