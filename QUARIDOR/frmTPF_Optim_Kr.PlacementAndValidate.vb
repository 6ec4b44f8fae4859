' Lays out the Kr optimisation form and turns its text fields into optimisation settings.
' Actualise_Placement_Control stacks the frames and check boxes from top to bottom for the
' analytical Kr type held in VAR_InfoProperties(2), then sizes the form. Ticking
' checkDisplayBounds widens the layout and sets Flag_Bounds_Have_Been_Displayed, which later makes
' Validate_Renamed skip Check_Kr_Bounds. Validate_Renamed reads the fields for the same type into
' TPF_Optim, pushes them through memory slot 2 to the simulation, and redraws graph 4 if it is
' shown. Option Compare Text makes the type string comparisons ignore case.
Option Compare Text

#Region "IMPORTS"

Imports VB = Microsoft.VisualBasic

#End Region


Partial Friend Class frmTPF_Optim_Kr
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each placed control's top is the running offset sV, and the next offset is that control's
    ''' bottom plus sStep. For example, if frameKrMaxRef were 50 high at top 8, sV becomes 61.33 and
    ''' CInt places the next frame at 61. The form height is the last offset plus sBottom.
    ''' </summary>
    Private Sub Actualise_Placement_Control()

        Const sStep As Double = 3.3333333333333335
        Const sBottom As Double = 36.666666666666664

        Dim sV As Single
        Dim framewidth As Single
        Dim formwidth As Single
        Dim objframe As System.Windows.Forms.GroupBox
        Dim objpicture As System.Windows.Forms.PictureBox

        sV = 8
        ' When checked, frames are 285 wide and the form is 304 wide; otherwise they are 185 and
        ' 204. Nothing in this class file resets the flag once it is set here.
        If checkDisplayBounds.CheckState = System.Windows.Forms.CheckState.Checked Then
            formwidth = 304
            framewidth = 285
            Flag_Bounds_Have_Been_Displayed = True
        Else
            formwidth = 204
            framewidth = 185
        End If

        With Me.frameKrMaxRef
            .SetBounds(8, CInt(sV), CInt(framewidth), .Height)
            sV = .Top + .Height + sStep
        End With

        With Me.frameKrMaxNonRef
            .SetBounds(8, CInt(sV), CInt(framewidth), .Height)
            sV = .Top + .Height + sStep
        End With

        ' Normalises the label so only "Kr LET" is stored; the Select below accepts both
        ' spellings.
        If VAR_InfoProperties(2).Analytical_Type = "LET" Then VAR_InfoProperties(2).Analytical_Type = "Kr LET"

        ' Only the frame for the current type is shown and placed. For any other type string, none
        ' of the three frames is touched and they keep their previous visibility.
        Select Case VAR_InfoProperties(2).Analytical_Type

            Case "power"

                frameModPower.Visible = False
                frameLET.Visible = False

                objframe = framePower
                objframe.Visible = True
                objframe.SetBounds(8, CInt(sV), CInt(framewidth), objframe.Height)
                sV = objframe.Top + objframe.Height + sStep

            Case "modified Power"

                framePower.Visible = False
                frameLET.Visible = False

                objframe = frameModPower
                objframe.Visible = True
                objframe.SetBounds(8, CInt(sV), CInt(framewidth), objframe.Height)
                sV = objframe.Top + objframe.Height + sStep

            Case "LET", "Kr LET"

                framePower.Visible = False
                frameModPower.Visible = False

                objframe = frameLET
                objframe.Visible = True
                objframe.SetBounds(8, CInt(sV), CInt(framewidth), objframe.Height)
                sV = objframe.Top + objframe.Height + sStep

        End Select

        With checkDisplayBounds
            .Top = CInt(sV)
            sV = .Top + .Height + sStep
        End With

        With checkGraphKr
            .Top = CInt(sV)
            sV = .Top + .Height + sStep
        End With

        ' The picture follows the modified power frame's visibility, so it takes space in the
        ' stack only for that type.
        objpicture = PictModPower
        objpicture.Visible = Me.frameModPower.Visible
        If objpicture.Visible Then
            objpicture.Top = CInt(sV)
            sV = objpicture.Top + objpicture.Height + sStep
        End If
        ' Left and top are kept; only the width and the height computed above change.
        Me.SetBounds(Me.Left, Me.Top, CInt(formwidth), CInt(sV + sBottom))

    End Sub

    Public Sub Validate_Renamed()
        ' ***************************************************************************
        ' * Description       : Validate the parameters filled in the form          *
        ' * Input             : None                                                *
        ' * Output            : None                                                *
        ' ***************************************************************************

        On Error GoTo InvalidInput

        ' *****************
        ' * Local Variables *
        ' *****************

        Dim j As Integer
        Dim i As Integer
        Dim Value As Boolean

        ' Nothing converts to False here. Check_Kr_Bounds receives this flag, but its value is not
        ' read afterwards.
        Dim Flag_BoundsChanged As Boolean = Nothing

        Dim res As Boolean

        res = False

        ' Text that CDbl cannot convert stops validation with a warning before the values are
        ' pushed to the simulation; Modif is set regardless.
        Navigation.Modif = True

        If VAR_InfoProperties(2).Analytical_Type = "LET" Then
            VAR_InfoProperties(2).Analytical_Type = "Kr LET"
        End If

        With TPF_Optim

            ' CDbl follows the current culture, so decimal separators must match it. Empty or
            ' non-numeric text jumps to InvalidInput, and any fields already assigned to TPF_Optim
            ' stay updated.
            .Ref_KrMax_Initial_SI = CDbl(Me.txtRef_KrMax_Initial.Text)
            .NonRef_KrMax_Initial_SI = CDbl(Me.txtNonRef_KrMax_Initial.Text)

            ' ***********************************************
            ' * Parametres initiaux pour differents mode de KR *
            ' ***********************************************

            Select Case VAR_InfoProperties(2).Analytical_Type
                Case "power"

                    .Ref_Power_Alpha_Initial_SI = CDbl(txtRef_Power_Alpha_Initial.Text)
                    .NonRef_Power_Alpha_Initial_SI = CDbl(txtNonRef_Power_Alpha_Initial.Text)

                    ' Bound boxes map to Low_Customized and Up_Customized at index plus 3; for
                    ' power, boxes 0 to 3 fill slots 3 to 6.
                    For j = 0 To 3
                        .Low_Customized(j + 3) = CDbl(Me.TextLowValue(j).Text)
                        .Up_Customized(j + 3) = CDbl(Me.TextUpValue(j).Text)
                    Next j

                Case "modified Power"

                    .Ref_ModPower_Alpha_Initial_SI = CDbl(txtRef_ModPower_Alpha_Initial.Text)
                    .NonRef_ModPower_Alpha_Initial_SI = CDbl(txtNonRef_ModPower_Alpha_Initial.Text)
                    .Ref_ModPower_H_Initial_SI = CDbl(txtRef_ModPower_H_Initial.Text)
                    .NonRef_ModPower_H_Initial_SI = CDbl(txtNonRef_ModPower_H_Initial.Text)
                    .Ref_ModPower_V_Initial_SI = CDbl(txtRef_ModPower_V_Initial.Text)
                    .NonRef_ModPower_V_Initial_SI = CDbl(txtNonRef_ModPower_V_Initial.Text)

                    ' Boxes 0 and 1 fill slots 3 and 4, and boxes 4 to 9 below fill slots 7 to 12;
                    ' slots 5 and 6 keep whatever they held before.
                    For i = 0 To 1
                        .Low_Customized(i + 3) = CDbl(Me.TextLowValue(i).Text)
                        .Up_Customized(i + 3) = CDbl(Me.TextUpValue(i).Text)
                    Next i

                    For i = 4 To 9
                        .Low_Customized(i + 3) = CDbl(Me.TextLowValue(i).Text)
                        .Up_Customized(i + 3) = CDbl(Me.TextUpValue(i).Text)
                    Next i

                Case "LET", "Kr LET"

                    .Ref_LET_L_Initial_SI = CDbl(txtRef_LET_L_Initial.Text)
                    .NonRef_LET_L_Initial_SI = CDbl(txtNonRef_LET_L_Initial.Text)
                    .Ref_LET_E_Initial_SI = CDbl(txtRef_LET_E_Initial.Text)
                    .NonRef_LET_E_Initial_SI = CDbl(txtNonRef_LET_E_Initial.Text)
                    .Ref_LET_T_Initial_SI = CDbl(txtRef_LET_T_Initial.Text)
                    .NonRef_LET_T_Initial_SI = CDbl(txtNonRef_LET_T_Initial.Text)

                    For i = 0 To 1
                        .Low_Customized(i + 3) = CDbl(Me.TextLowValue(i).Text)
                        .Up_Customized(i + 3) = CDbl(Me.TextUpValue(i).Text)
                    Next i

                    ' Boxes 10 to 15 fill slots 13 to 18; for example, box 10 goes to slot 13.
                    For i = 10 To 15
                        .Low_Customized(i + 3) = CDbl(Me.TextLowValue(i).Text)
                        .Up_Customized(i + 3) = CDbl(Me.TextUpValue(i).Text)
                    Next i

            End Select

            ' From here on, errors no longer show the message; a failing statement is skipped and
            ' execution continues with the next one.
            On Error Resume Next

            ' ********************************
            ' * Verification des bornes basses *
            ' ********************************

            If Not Flag_Bounds_Have_Been_Displayed Then
                ' Bounds are checked only if the user has never displayed them through
                ' checkDisplayBounds.
                Call Check_Kr_Bounds(Flag_BoundsChanged)
            End If

            .Memory_Index = 2

            ' *****************************************************************
            ' * encore un peu d'ordre ca a l'air que ca marche utili ceux li *
            ' *****************************************************************

            Call Initial_To_Memory()
            Call Actualise_Format()
            Call Actualise_Frames()

            ' ***********************************
            ' * Affectation des valeurs de la memoire vers *
            ' * le tableau des parametres de la simulation  *
            ' ***********************************

            .Memory_Index = 2
            ' Memory_Index is set to 2 again just before this call, so the copy uses slot 2
            ' whatever the calls above did. A False Value returns without redrawing anything.
            Call Memory_to_Simul(Value)

            ' ************************
            ' * Affichage du graphe en cours *
            ' ************************

            If Value = False Then
                Exit Sub
            Else
                Indice = 4

                ' Graph window 4 is redrawn only when it is already visible; a hidden window is
                ' left as it is.
                If VAR_DisplayGraph_XY(Indice).Visible Then
                    Call TPF_Lance_Graph_XY()
                End If
            End If
        End With
        Exit Sub

InvalidInput:
        ' Reached only by failures that occur before the switch to On Error Resume Next, which in
        ' practice means the text conversions above.
        VB.MsgBox("Please enter a numeric value in every field.", VB.MsgBoxStyle.Exclamation)
    End Sub
End Class
