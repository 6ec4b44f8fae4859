' Lets the user pick a data type with radio buttons, whose numeric Tag becomes the shared index
' Indice, and then load, edit, offset, fit, remove or correct the points of that type. Each button
' handler first calls Search_Indice to read the checked radio in frameRawData. It then checks the
' index and the point count in the shared VAR_DataPoints array before opening or refreshing other
' MDI child forms under frmGEN_Main. Navigation flags are raised around Show and around the frame
' refresh so that handlers fired meanwhile can return early. The window position is kept between
' runs through GetSetting and SaveSetting.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports QUARIDOR.GEN_Definitions
Imports QUARIDOR.GEN_Defaut
Imports QUARIDOR.GEN_Fonctions
Imports QUARIDOR.GEN_Gestion_Fit
Imports QUARIDOR.GEN_Gestion_Graphs
Imports QUARIDOR.GEN_Selection_FULL
Imports QUARIDOR.GEN_Combos
Public Class frmDISP_DataPoints
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' The position is saved only in the normal window state, because Left and Top of a minimized
	''' or maximized window would not restore a normal one. Clearing Feuille_Visible(74) pairs with
	''' setting it at the end of Load.
	''' </summary>
	Private Sub frmDISP_DataPoints_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

		If Not Me.WindowState = FormWindowState.Minimized And Not Me.WindowState = FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DISP_DataPointsLeft", Me.Left)
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DISP_DataPointsTop", Me.Top)
		End If
		Navigation.Feuille_Visible(74) = False
	End Sub

	Private Sub frmDISP_DataPoints_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Dim KeyCode As Short = e.KeyCode
        ' KeyData holds the modifier keys above bit 16, so integer division by &H10000 brings
        ' Shift, Control and Alt down to 1, 2 and 4; Ctrl+Shift+A gives 3.
        Dim Shift As Short = e.KeyData \ &H10000

		Navigation.Flag_KeyCode = KeyCode
		' The mask keeps only those three modifier bits.
		Navigation.Flag_KeyShift = Shift And 7

	End Sub

	''' <summary>
	''' Any key release clears both shared flags, so they describe only a key that is still held
	''' down.
	''' </summary>
	Private Sub frmDISP_DataPoints_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp

        Dim KeyCode As Short = e.KeyCode
        Dim Shift As Short = e.KeyData \ &H10000

		Navigation.Flag_KeyCode = 0
		Navigation.Flag_KeyShift = 0

	End Sub
    Private Sub frmDISP_DataPoints_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Saved values pass through CSng before CInt, so a stored decimal string is still
        ' accepted; on a first run the defaults are 135 and 0.
        Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DISP_DataPointsLeft", CStr(135))))
        Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DISP_DataPointsTop", CStr(0))))
        ' Example: a saved Top of 700 with Main_Height 800 gives 866 > 800, so Top is reset to 20;
        ' Left is reset to 66 in the same way.
        If Me.Top + 166 > GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 66 > GEN_Info.Main_Width Then Me.Left = 66

        Me.Width = 283
        Me.Height = 331
        UpdateFrameFont(Me)
        Me.BackColor = Color_Data

        ' Colours the radio buttons and checkboxes placed directly on the form, and the radio
        ' buttons one level inside group boxes; controls nested deeper are not reached.
        For Each control As Control In Me.Controls

            If TypeOf control Is RadioButton Then
                DirectCast(control, RadioButton).BackColor = Color_Data

            ElseIf TypeOf control Is GroupBox Then
                DirectCast(control, GroupBox).BackColor = Color_Data

                For Each subcontrol As Control In DirectCast(control, GroupBox).Controls

                    If TypeOf subcontrol Is RadioButton Then
                        DirectCast(subcontrol, RadioButton).BackColor = Color_Data

                    End If

                Next subcontrol

            ElseIf TypeOf control Is CheckBox Then
                DirectCast(control, CheckBox).BackColor = Color_Data

            End If

        Next control

        cmdLoadData.BackColor = Color_Data_Button
        cmdFit.BackColor = Color_EditFit_Button
        cmdEditPoints.BackColor = Color_EditFit_Button

        ' The fit-type combo filled here is copied into Analytical_Type by cmdFit_Click and set
        ' back from it by Actualise_Frames.
        Combo_Analytical_Type(Me.cboFit_Type)

        Navigation.Feuille_Visible(74) = True

    End Sub
    Private Sub cmdCor_Offsets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCor_Offsets.Click

        ' ############################################################
        ' PURPOSE : Lancement off changements des coordonnees origines
        ' ############################################################

        Dim Msg As String = ""

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        ' Search_Indice changes Indice only when it finds a checked radio with a numeric Tag;
        ' otherwise Indice keeps its previous value.
        Call Search_Indice()

        Msg = ""

        ' The same guard appears in three handlers: an index of zero or less means no type is
        ' chosen, 2 is the profiles type, which cannot be edited, and any other index needs at
        ' least one loaded point.
        Select Case Indice

            Case Is <= 0
                Msg = "error: a type of data must be chosen."

            Case 2
                Msg = "profiles cannot be edited."

            Case Else

                If VAR_DataPoints(Indice).NbPoints = 0 Then

                    Msg = "error : no point to edit, load data points first."

                Else

                    Dim frm As frmGEN_DataOffset = New frmGEN_DataOffset()

                    frm.MdiParent = My.Forms.frmGEN_Main
                    ' The flag is true only while Show runs, and Actualise_Frames is called after
                    ' it is cleared.
                    Navigation.Flag_Initialization = True
                    frm.Show()
                    Navigation.Flag_Initialization = False
                    frm.Actualise_Frames()

                    VAR_DisplayGraph_EditPoints(Indice).Visible = True
                    GEN_Lance_Graph_EditPoints()
                    frm.Activate()
                    frm = Nothing

                    ' On success, returning here skips the message box at the end.
                    Return

                End If

        End Select

        If Msg <> "" Then _
            MsgBox(Msg)

    End Sub

    Private Sub cmdEditPoints_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEditPoints.Click

        ' ############################################################
        ' PURPOSE : editer les points du tableau VAR_EditPoints
        '           L'indice est defini par Search_Indice
        ' ############################################################

        Dim Msg As String = ""
        Dim frm As frmGEN_EditPoints = Nothing

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Call Search_Indice()

        Select Case Indice

            Case Is <= 0
                Msg = "error: a type of data must be chosen."

            Case 2
                Msg = "profiles cannot be edited."

            Case Else

                If VAR_DataPoints(Indice).NbPoints = 0 Then

                    Msg = "error : no point to edit, load data points first."

                Else
                    ' When the edit form is not open, the default My.Forms instance is shown.
                    ' Otherwise the open form whose Tag is "18" is found, given the current index
                    ' and focused.
                    If Not (Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS)) Then

                        Navigation.Flag_Initialization = True

                        frm = My.Forms.frmGEN_EditPoints

                        frm.MdiParent = My.Forms.frmGEN_Main
                        frm.Show()
                        Navigation.Flag_Initialization = False

                    Else

                        For Each f As Form In Application.OpenForms
                            If f.Tag = "18" Then
                                frm = DirectCast(f, frmGEN_EditPoints)
                                frm.frmIndex = Indice
                                frm.Focus()
                                Exit For
                            End If
                        Next f

                    End If

                    frm.Actualise_Frames()
                    frm = Nothing

                    ' Visible is set just before it is tested, so on this path the graph is always
                    ' erased and then relaunched.
                    VAR_DisplayGraph_EditPoints(Indice).Visible = True
                    GEN_Efface_GraphEditPoints()
                    If VAR_DisplayGraph_EditPoints(Indice).Visible Then _
                        GEN_Lance_Graph_EditPoints()

                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

                    Return

                End If

        End Select

        ' Only the failing branches reach this point, because every successful branch returns
        ' first.
        Navigation.Feuille_Focus = FORM_GEN_EDITPOINTS

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        MsgBox(Msg)

    End Sub
    Private Sub cmdFit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFit.Click

        ' ############################################################
        ' PUPORPOSE : edition des fits
        ' CALL      : GEN_Validate_Fit
        ' ############################################################

        Dim Msg As String = ""

        Dim Frm As Form

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Call Search_Indice()

        Select Case Indice

            Case Is <= 0
                Msg = "error: a type of data must be chosen."

            Case 2
                Msg = "profiles cannot be edited."

            Case Else

                If VAR_DataPoints(Indice).NbPoints = 0 Then

                    Msg = "error : no point to edit, load data points first."

                Else
                    ' Only the first open XY graph form found is closed before the fit is run.
                    If Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) Then

                        For Each Frm In Application.OpenForms
                            If TypeOf Frm Is frmGEN_DisplayGraph_XY Then
                                Frm.Close()
                                Exit For
                            End If
                        Next Frm

                    End If

                    Navigation.Flag_ModifGraph_TeeChart = False

                    VAR_DisplayGraph_EditPoints(Indice).Visible = True

                    Navigation.Modif = True

                    ' GEN_Validate_Fit takes no arguments, so it works from the shared state set
                    ' just above: Indice, the chosen fit type, and the Modif and graph flags.
                    VAR_InfoProperties(Indice).Analytical_Type = cboFit_Type.Text

                    GEN_Validate_Fit()

                    Return

                End If

        End Select

        If Msg <> "" Then
            MsgBox(Msg)
        End If


    End Sub

    ''' <summary>
    ''' Serves both the load and the modify buttons. It returns at once while Actualise_Frames is
    ''' refreshing, because radio changes made there must not start a load.
    ''' </summary>
    Private Sub cmdLoadData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoadData.Click, cmdModifyPoints.Click

        ' ############################################################
        ' PURPOSE : chargement (ou modification) des points de mesure
        '           du type de donnees selectionne
        ' ############################################################


        If Navigation.Flag_ActualiseFrames Then _
            Return

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Call Search_Indice()

        Select Case Indice

            ' Only zero is rejected here, whereas the edit handlers also reject negative values.
            Case 0
                MsgBox("error: a type of data must be chosen")
                Exit Sub

        End Select

        ' Flag_ModifyData is True only when the click came from cmdModifyPoints.
        Navigation.Flag_ModifyData = (sender.Name = "cmdModifyPoints")

        Select Case Indice

            ' Profiles, type 2, use their own loader and do not turn on an edit-point graph.
            Case 2

                GEN_Lance_LoadData_Profils()

            Case Else

                VAR_DisplayGraph_EditPoints(Indice).Visible = True

                GEN_Lance_LoadData()

        End Select


    End Sub
    Private Sub cmdremove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdremove.Click

        ' PURPOSE : suppression des variables associees au point Indice
        ' RETURN  : VAR_DataPoints_Added(Indice).NbPoints = 0
        '           VAR_DataPoints(Indice).NbPoints = 0
        '           VAR_EditPoints(Indice) vide
        '           VAR_EditPoints_Cor(Indice) vide
        '           VAR_EditPoints_NoCor(Indice) vide

        Dim Msg As String

        ' Any run-time error jumps to the label, which only exits; steps already done stay done.
        On Error GoTo ERR_cmdRemove_Click

        Call Search_Indice()

        If Indice = 0 Then
            MsgBox("error: a type of data must be chosen")
            Exit Sub
        End If



        If VAR_DataPoints(Indice).NbPoints = 0 Then
            MsgBox("Already no data available for this variable")
            Exit Sub
        End If

        Msg = "This action will erease the existing points. Continue ?"

        ' Only a Yes answer continues; No or Cancel leave the data untouched.
        Select Case MsgBox(Msg, 291, "remove data points ")

            Case MsgBoxResult.No, MsgBoxResult.Cancel
                Exit Sub

        End Select

        ' The three edit-point arrays at this index are all reset from this one declared variable.
        Dim EditPoints As EditPoints = Nothing

        VAR_DataPoints_Added(Indice).NbPoints = 0
        VAR_DataPoints(Indice).NbPoints = 0
        VAR_EditPoints(Indice) = EditPoints.Clone()
        VAR_EditPoints_Cor(Indice) = EditPoints.Clone()
        VAR_EditPoints_NoCor(Indice) = EditPoints.Clone()
        ' An empty fit type is later turned into "linear" by Actualise_Frames.
        VAR_InfoProperties(Indice).Analytical_Type = ""
        VAR_InfoProperties(Indice).LargerX_Values_SI = 0
        VAR_InfoProperties(Indice).LowerX_Values_SI = 0
        ' Both flags are set before Select_Moteur is called.
        Navigation.Retour_DataPoints = True
        Navigation.Modif = True

        Select_Moteur()

' The successful path also falls through this label to Exit Sub.
ERR_cmdRemove_Click:
        Exit Sub

    End Sub
    ''' <summary>
    ''' One handler serves five radio buttons. It fires both for the button being cleared and for
    ''' the one being checked, so the test below limits the work to the checked one.
    ''' </summary>
    Private Sub optionEffluent_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles optionEffluent.CheckedChanged, optionProfiles.CheckedChanged, optionTemperature.CheckedChanged, _
                optionEffluentNormalized.CheckedChanged, optionProfilesNormalized.CheckedChanged

        ' PURPOSE : clique sur un bouton option
        '
        ' INPUT   : Tag du controle actif
        ' RETURN  : indice du point
        ' calls   : GEN_Efface_GraphEditPoints
        '           Actualise_Frames

        Dim Index As Integer

        If sender.checked Then

            ' A non-numeric Tag leaves Indice unchanged.
            If loIsNumeric(sender.Tag) Then _
                Indice = sender.Tag

            ' Graph visibility is cleared for every index from 1 to GEN_IndexMax before the
            ' edit-point graph is erased.
            For Index = 1 To GEN_IndexMax

                VAR_DisplayGraph_EditPoints(Index).Visible = False

            Next Index

            GEN_Efface_GraphEditPoints()

            ' The first open edit-points, XY graph and data-offset forms found are each closed,
            ' since they belong to the previous data type.
            If Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) Then
                For Each f As Form In Application.OpenForms
                    If TypeOf f Is frmGEN_EditPoints Then
                        f.Close()
                        Exit For
                    End If
                Next f
            End If

            If Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) Then
                For Each f As Form In Application.OpenForms
                    If TypeOf f Is frmGEN_DisplayGraph_XY Then
                        f.Close()
                        Exit For
                    End If
                Next f
            End If

            If Navigation.Feuille_Visible(FORM_GEN_DATAOFFSET) Then
                For Each f As Form In Application.OpenForms
                    If TypeOf f Is frmGEN_DataOffset Then
                        f.Close()
                        Exit For
                    End If
                Next f
            End If

            ' The loop enumerates a copy because closing a form removes it from OpenForms. Every
            ' form whose name contains "_Fit_" is closed, and Text comparison makes the match
            ' case-insensitive.
            For Each f As Form In New System.Collections.ArrayList(Application.OpenForms)
                If InStr(f.Name, "_Fit_", CompareMethod.Text) > 0 Then
                    f.Close()
                End If
            Next f

            ' Actualise_Frames sets each radio's Checked to (Indice = Index). The button already
            ' checked raises no new event, and the ones set to False do no work here.
            Actualise_Frames()

        End If

    End Sub


    Public Sub Actualise_Frames()
        ' PURPOSE : permet de remplir la frame frameNormalizedData apres
        '   une suppression de points

        Dim control As Control
        Dim frame As GroupBox
        Dim radio As RadioButton
        Dim Index As Integer

        On Error GoTo ERR_EfficienceFrames

        ' The flag stays raised for the whole refresh so that cmdLoadData_Click and
        ' cmdCorrection_Click return early if they are triggered by the changes. It is cleared on
        ' both the normal and the error exit.
        Navigation.Flag_ActualiseFrames = True

        ' An index below 1 is forced to 1, so the first type is selected.
        If Indice < 1 Then _
            Indice = 1

        If VAR_InfoProperties(Indice).Analytical_Type = "" Then _
            VAR_InfoProperties(Indice).Analytical_Type = "linear"

        ' Every top-level control is handled as a GroupBox, and only radio buttons with a numeric
        ' Tag take part.
        For Each frame In Me.Controls

            For Each control In frame.Controls

                If TypeOf control Is RadioButton Then
                    With CType(control, RadioButton)
                        If loIsNumeric(.Tag) Then
                            Index = .Tag

                            ' Example: a type with 12 loaded points shows Color_Data_Button, and a
                            ' type with none shows Color_Data.
                            If VAR_DataPoints(Index).NbPoints > 0 Then
                                control.BackColor = Color_Data_Button

                            Else
                                control.BackColor = Color_Data

                            End If

                            radio = control
                            radio.Checked = (Indice = Index)
                        End If
                    End With
                End If

            Next control

        Next frame

        ' The combo then shows the fit type stored for the current index.
        cboFit_Type.Text = VAR_InfoProperties(Indice).Analytical_Type

        Navigation.Flag_ActualiseFrames = False

        Exit Sub
ERR_EfficienceFrames:

        Navigation.Flag_ActualiseFrames = False

    End Sub
    ''' <summary>
    ''' Only the radios in frameRawData are scanned, and the first checked one with a numeric Tag
    ''' wins. Radios in other frames never set Indice here.
    ''' </summary>
    Private Sub Search_Indice()

        ' PURPOSE : identification de indice par rapport au bouton option selectionne

        Dim control As Control

        For Each control In Me.frameRawData.Controls

            If TypeOf control Is RadioButton Then
                With CType(control, RadioButton)
                    If .Checked And loIsNumeric(control.Tag) Then
                        ' Option Strict Off lets the Tag convert implicitly to the integer index.
                        Indice = control.Tag
                        Exit For
                    End If
                End With
            End If

        Next control

    End Sub

    ''' <summary>
    ''' Clicks that arrive during a form initialization or a frame refresh are ignored.
    ''' </summary>
    Private Sub cmdCorrection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrection.Click
        ' PURPOSE : lancement d'une nouvelle feuille
        '           pour corrections
        '           normalisation
        
        If Navigation.Flag_Initialization Then Return
        If Navigation.Flag_ActualiseFrames Then Return
        
        Dim frm As frmDISP_Correction_Normalization
        
        ' When form 76 is not visible, a new instance is shown. Otherwise every open form with
        ' that name is focused.
        If Not (Navigation.Feuille_Visible(76)) Then
            
            frm = New frmDISP_Correction_Normalization
            frm.MdiParent = My.Forms.frmGEN_Main
            Navigation.Flag_Initialization = True
            frm.Show()
            Navigation.Flag_Initialization = False
            ' The frames are refreshed after the flag is cleared, as in cmdCor_Offsets_Click.
            frm.Actualise_Frames()
            
            frm = Nothing
            
        Else
            
            For Each f As Form In Application.OpenForms
                If f.Name = "frmDISP_Correction_Normalization" Then
                    f.Focus()

                End If
            Next f

        End If

    End Sub

End Class
