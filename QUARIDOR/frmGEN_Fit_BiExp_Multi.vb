' Edits and fits a bi-exponential model separately on each block between block times, for the
' dataset held in frmIndex. Each block has one ControlBiExpMulti row showing its end time, Yo,
' Yinf, Alpha, Tau1, Tau2 and fit flags. Validate_Renamed reads the rows into the shared
' VAR_BiExp_Multi(Indice) arrays, which are indexed from 1 by block and converted through the
' graph's unit factor and shift. Actualise_Frames writes those values back to the rows, fills
' defaults when no Y values exist, and draws a chart band for each row whose isOneChecked is true.
' Calculate validates, keeps an undo copy, and CYD_Calculate fits block after block through
' scratch slot 62 before refreshing. Most procedures read the global Indice, which activation sets
' back to frmIndex; Navigation.Flag_ActualiseFrames stays True during a refresh so that the
' handlers it fires return at once.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmGEN_Fit_BiExp_Multi
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Dataset index this form was opened for. Load copies it from Indice and activation copies it
	''' back. Validate_Renamed and Actualise_Frames do nothing while Indice differs from it.
	''' </summary>
	Private frmIndex As Integer
	
	Private I_BandColor As Integer
	
	''' <summary>
	''' Labels collected by InitArray at load, found under the "_lblFigure_" name prefix.
	''' </summary>
	Public lblFigure() As Label
    ''' <summary>
    ''' One row per block: row k holds block k+1. Row 0 is the designer's _BiExpMultiParam_0;
    ''' Actualise_Control_BiExp creates the others.
    ''' </summary>
    Public BiExpMultiParam() As ControlBiExpMulti
    ''' <summary>
    ''' Bands drawn by Actualise_Frames on this dataset's edit-points chart. They are kept so that
    ''' the next refresh can remove and dispose them before drawing new ones.
    ''' </summary>
    Private ColorBands() As Steema.TeeChart.Tools.ColorBand
	
	''' <summary>
	''' Number of blocks the rows were built for; Actualise_Frames rebuilds the rows when this
	''' differs from Nb_Steps.
	''' </summary>
	Private FrameParam_Nb As Integer
	
	''' <summary>
	''' Snapshot of the Initial arrays, taken at the first refresh after the rows are built.
	''' cmdReset copies it back, and so does the No answer when closing.
	''' </summary>
	Private Yo_Reset_SI() As Double
	Private Yinf_Reset_SI() As Double
	Private Alpha_Reset_SI() As Double
	Private tau1_Reset_SI() As Double
	Private Tau2_Reset_SI() As Double
	
	''' <summary>
	''' Column states recomputed by Validate_Check_Boxes. Each is True only when its flag is set on
	''' every row, and All_Fit only when all five are. The check-box handlers read them as the state
	''' before the click.
	''' </summary>
	Private All_Fit As Boolean
	Private AllYo_Fit As Boolean
	Private AllyinF_Fit As Boolean
	
	Private AllAlpha_Fit As Boolean
	Private Alltau1_Fit As Boolean
	Private AllTau2_Fit As Boolean
	
	Private Flag_Reset_Initialized As Boolean
	''' <summary>
	''' Set by Calculate and Default, cleared by Accept and Reset. While it is set, closing the form
	''' by hand asks whether to keep the values.
	''' </summary>
	Private Flag_Modif_To_Be_Saved As Boolean
	
	''' <summary>
	''' Stored values copied by cmdCalculate before fitting; cmdUndo copies them back once
	''' Flag_Undo_Saved is True.
	''' </summary>
	Private Yo_Undo_SI() As Double
	Private yinF_Undo_SI() As Double
	Private Alpha_Undo_SI() As Double
	Private tau1_Undo_SI() As Double
	Private Tau2_Undo_SI() As Double
	Private Flag_Undo_Saved As Boolean
	

    ''' <summary>
    ''' Runs after a row's All box changes. If it is now set, all five flags of the row are set. If
    ''' it is clear while all five flags add up to 5, it was just unchecked, so they are cleared. A
    ''' clear All box with only some flags set leaves those flags unchanged.
    ''' </summary>
    Private Sub BiExpMultiParam_AllClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles _BiExpMultiParam_0.AllClick
        Dim Index As Short
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Index = findIndexOfCOntrolBiExpMulti(Sender, BiExpMultiParam)

        With BiExpMultiParam(Index)
            If .FitAll = 1 Then
                .FitYo = 1
                .FitYinf = 1
                .FitAlpha = 1
                .FitTau1 = 1
                .FitTau2 = 1
            ElseIf (.FitYo + .FitYinf + .FitAlpha + .FitTau1 + .FitTau2) = 5 Then
                .FitYo = 0
                .FitYinf = 0
                .FitAlpha = 0
                .FitTau1 = 0
                .FitTau2 = 0
            End If

        End With

        Validate_Renamed()

    End Sub
	
    ''' <summary>
    ''' The stored Alpha_Fit still holds the value from before this click, because only
    ''' Validate_Renamed updates it. True therefore means the row's box was just unchecked, so the
    ''' row's All box and the column's Alpha box are cleared. The Tau1, Tau2, Yinf and Yo row
    ''' handlers work the same way.
    ''' </summary>
    Private Sub BiExpMultiParam_AlphaClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles _BiExpMultiParam_0.AlphaClick
        Dim Index As Short
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Index = findIndexOfCOntrolBiExpMulti(Sender, BiExpMultiParam)

        ' Index+1 because rows count from 0 while the stored arrays count blocks from 1.
        If VAR_BiExp_Multi(Indice).Alpha_Fit(Index + 1) Then
            BiExpMultiParam(Index).FitAll = 0
            ' The column state is cleared before CheckAlpha is unchecked. The column handler that
            ' this fires then takes its Else branch and leaves the other rows' flags alone.
            AllAlpha_Fit = 0
            CheckAlpha.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        Validate_Renamed()
    End Sub
	
    ''' <summary>
    ''' Same before-click test as the Alpha row handler, applied to Tau1 and the Tau1 column box.
    ''' </summary>
    Private Sub BiExpMultiParam_tau1Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles _BiExpMultiParam_0.Tau1Click
        Dim Index As Short
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Index = findIndexOfCOntrolBiExpMulti(Sender, BiExpMultiParam)

        If VAR_BiExp_Multi(Indice).Tau1_Fit(Index + 1) Then
            BiExpMultiParam(Index).FitAll = 0
            Alltau1_Fit = 0
            CheckTau1.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        Validate_Renamed()
    End Sub
	
    ''' <summary>
    ''' Same before-click test as the Alpha row handler, applied to Tau2 and the Tau2 column box.
    ''' </summary>
    Private Sub BiExpMultiParam_Tau2Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles _BiExpMultiParam_0.Tau2Click
        Dim Index As Short
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Index = findIndexOfCOntrolBiExpMulti(Sender, BiExpMultiParam)

        If VAR_BiExp_Multi(Indice).Tau2_Fit(Index + 1) Then
            BiExpMultiParam(Index).FitAll = 0
            AllTau2_Fit = 0
            CheckTau2.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        Validate_Renamed()
    End Sub
	
    ''' <summary>
    ''' Leaving any row re-reads every row into the stored arrays and refreshes the form through
    ''' Validate_Renamed.
    ''' </summary>
    Private Sub BiExpMultiParam_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _BiExpMultiParam_0.Validating

        Dim Index As Short
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Index = findIndexOfCOntrolBiExpMulti(eventSender, BiExpMultiParam)

        Validate_Renamed()

    End Sub
	
    ''' <summary>
    ''' Same before-click test as the Alpha row handler, applied to Yinf and the Yinf column box.
    ''' </summary>
    Private Sub BiExpMultiParam_yinFClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles _BiExpMultiParam_0.YinfClick
        Dim Index As Short
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Index = findIndexOfCOntrolBiExpMulti(Sender, BiExpMultiParam)

        If VAR_BiExp_Multi(Indice).Yinf_Fit(Index + 1) Then
            BiExpMultiParam(Index).FitAll = 0
            AllyinF_Fit = 0
            CheckYinf.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        Validate_Renamed()
    End Sub
	
    ''' <summary>
    ''' Same before-click test as the Alpha row handler, applied to Yo and the Yo column box.
    ''' </summary>
    Private Sub BiExpMultiParam_YoClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles _BiExpMultiParam_0.YoClick
        Dim Index As Short
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Index = findIndexOfCOntrolBiExpMulti(Sender, BiExpMultiParam)

        If VAR_BiExp_Multi(Indice).Yo_Fit(Index + 1) Then
            BiExpMultiParam(Index).FitAll = 0
            AllYo_Fit = 0
            CheckYo.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        Validate_Renamed()
    End Sub
	
	''' <summary>
	''' All_Fit still holds the state before the click. True means the box was just unchecked, so
	''' the five column boxes and every row flag are cleared. Otherwise, if the box is now checked,
	''' everything is set. Changing the column boxes fires their own handlers, each of which also
	''' calls Validate_Renamed.
	''' </summary>
	Private Sub CheckAll_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckAll.CheckStateChanged
		Dim I_time As Integer
		If Navigation.Flag_ActualiseFrames Then
			Exit Sub
		End If
		
		If Navigation.Flag_Initialization Then
			Exit Sub
		End If
		
		If All_Fit Then
			
			CheckYo.CheckState = System.Windows.Forms.CheckState.Unchecked
			CheckYinf.CheckState = System.Windows.Forms.CheckState.Unchecked
			CheckAlpha.CheckState = System.Windows.Forms.CheckState.Unchecked
			CheckTau1.CheckState = System.Windows.Forms.CheckState.Unchecked
			CheckTau2.CheckState = System.Windows.Forms.CheckState.Unchecked
			
            For I_time = 1 To FrameParam_Nb
                BiExpMultiParam(I_time - 1).FitAll = 0
                BiExpMultiParam(I_time - 1).FitYo = 0
                BiExpMultiParam(I_time - 1).FitYinf = 0
                BiExpMultiParam(I_time - 1).FitAlpha = 0
                BiExpMultiParam(I_time - 1).FitTau1 = 0
                BiExpMultiParam(I_time - 1).FitTau2 = 0
            Next I_time

		Else
			' A CheckState of 1 is Checked.
			If CheckAll.CheckState = 1 Then
				CheckYo.CheckState = System.Windows.Forms.CheckState.Checked
				CheckYinf.CheckState = System.Windows.Forms.CheckState.Checked
				CheckAlpha.CheckState = System.Windows.Forms.CheckState.Checked
				CheckTau1.CheckState = System.Windows.Forms.CheckState.Checked
				CheckTau2.CheckState = System.Windows.Forms.CheckState.Checked
				
                For I_time = 1 To FrameParam_Nb
                    BiExpMultiParam(I_time - 1).FitAll = 1
                    BiExpMultiParam(I_time - 1).FitYo = 1
                    BiExpMultiParam(I_time - 1).FitYinf = 1
                    BiExpMultiParam(I_time - 1).FitAlpha = 1
                    BiExpMultiParam(I_time - 1).FitTau1 = 1
                    BiExpMultiParam(I_time - 1).FitTau2 = 1
                Next I_time

			End If
		End If
		
		Validate_Renamed()
		
	End Sub
	
	''' <summary>
	''' Same before-click logic for the Alpha column. On uncheck, All_Fit is cleared before CheckAll
	''' is unchecked, so the CheckAll handler that fires takes its Else branch instead of clearing
	''' every row. The Tau1, Tau2, Yinf and Yo column handlers follow the same pattern.
	''' </summary>
	Private Sub CheckAlpha_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckAlpha.CheckStateChanged
		Dim I_time As Integer
		If Navigation.Flag_ActualiseFrames Then
			Exit Sub
		End If
		
		If Navigation.Flag_Initialization Then
			Exit Sub
		End If
		
		If AllAlpha_Fit Then
			
            For I_time = 1 To FrameParam_Nb
                BiExpMultiParam(I_time - 1).FitAlpha = 0
            Next I_time
			
			All_Fit = False
			CheckAll.CheckState = System.Windows.Forms.CheckState.Unchecked
			
		Else
			If CheckAlpha.CheckState = 1 Then
                For I_time = 1 To FrameParam_Nb
                    BiExpMultiParam(I_time - 1).FitAlpha = 1
                Next I_time
				
			End If
		End If
		
		Validate_Renamed()
		
	End Sub
	
    ''' <summary>
    ''' Toggling the box always closes any open table for this dataset; a new table opens only when
    ''' the box is now checked.
    ''' </summary>
    Private Sub checkTable_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckTable.CheckStateChanged

        If Navigation.Flag_Initialization Then
            Exit Sub
        End If

        LanceTable_Parameters()
    End Sub
	
	Private Sub Checktau1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckTau1.CheckStateChanged
		Dim I_time As Integer
		If Navigation.Flag_ActualiseFrames Then
			Exit Sub
		End If
		
		If Navigation.Flag_Initialization Then
			Exit Sub
		End If
		
		If Alltau1_Fit Then
			
            For I_time = 1 To FrameParam_Nb
                BiExpMultiParam(I_time - 1).FitTau1 = 0
            Next I_time
			
			All_Fit = False
			CheckAll.CheckState = System.Windows.Forms.CheckState.Unchecked
		Else
			If CheckTau1.CheckState = 1 Then
                For I_time = 1 To FrameParam_Nb
                    BiExpMultiParam(I_time - 1).FitTau1 = 1
                Next I_time
			End If
		End If
		Validate_Renamed()
	End Sub
	
	Private Sub CheckTau2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckTau2.CheckStateChanged
		Dim I_time As Integer
		If Navigation.Flag_ActualiseFrames Then
			Exit Sub
		End If
		
		If Navigation.Flag_Initialization Then
			Exit Sub
		End If
		
		If AllTau2_Fit Then
			
            For I_time = 1 To FrameParam_Nb
                BiExpMultiParam(I_time - 1).FitTau2 = 0
            Next I_time

			
			All_Fit = False
			CheckAll.CheckState = System.Windows.Forms.CheckState.Unchecked
		Else
			If CheckTau2.CheckState = 1 Then
                For I_time = 1 To FrameParam_Nb
                    BiExpMultiParam(I_time - 1).FitTau2 = 1
                Next I_time
			End If
		End If
		
		
		Validate_Renamed()
	End Sub
	
	Private Sub CheckyinF_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckYinf.CheckStateChanged
		Dim I_time As Integer
		If Navigation.Flag_ActualiseFrames Then
			Exit Sub
		End If
		
		If Navigation.Flag_Initialization Then
			Exit Sub
		End If
		
		If AllyinF_Fit Then
			
            For I_time = 1 To FrameParam_Nb
                BiExpMultiParam(I_time - 1).FitYinf = 0
            Next I_time

			
			All_Fit = False
			CheckAll.CheckState = System.Windows.Forms.CheckState.Unchecked
		Else
			If CheckYinf.CheckState = 1 Then
                For I_time = 1 To FrameParam_Nb
                    BiExpMultiParam(I_time - 1).FitYinf = 1
                Next I_time
			End If
		End If
		
		Validate_Renamed()
		
	End Sub
	
	Private Sub CheckYo_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckYo.CheckStateChanged
		Dim I_time As Integer
		If Navigation.Flag_ActualiseFrames Then
			Exit Sub
		End If
		
		If Navigation.Flag_Initialization Then
			Exit Sub
		End If
		
		If AllYo_Fit Then
            For I_time = 1 To FrameParam_Nb
                BiExpMultiParam(I_time - 1).FitYo = 0
            Next I_time

			
			All_Fit = False
			CheckAll.CheckState = System.Windows.Forms.CheckState.Unchecked
		Else
			If CheckYo.CheckState = 1 Then
                For I_time = 1 To FrameParam_Nb
                    BiExpMultiParam(I_time - 1).FitYo = 1
                Next I_time

			End If
		End If
		
		Validate_Renamed()
	End Sub
	
	''' <summary>
	''' ReDim without Preserve keeps each value array at the size of Yo_SI but sets every element to
	''' 0. The refresh then finds the Yo and Yinf total at zero and derives default values from a
	''' linear fit.
	''' </summary>
	Private Sub cmddefault_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmddefault.Click
        Dim Nb_Steps As Short

        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        If Navigation.Flag_Initialization Then
            Exit Sub
        End If

        With VAR_BiExp_Multi(Indice)
            Nb_Steps = UBound(.Yo_SI)
            ReDim .Yo_SI(Nb_Steps)
            ReDim .Yinf_SI(Nb_Steps)
            ReDim .Alpha_SI(Nb_Steps)
            ReDim .Tau1_SI(Nb_Steps)
            ReDim .Tau2_SI(Nb_Steps)

        End With

        ' The defaults count as a pending change, so closing asks about them.
        Flag_Modif_To_Be_Saved = True

        Actualise_Frames()

    End Sub
	
	''' <summary>
	''' Copies back, for blocks 1..Nb_Steps, the values saved by the last Calculate, then refreshes
	''' the rows. Select_Moteur is rerun with Navigation.Fit_Asked at 1 only for that call, as in
	''' CYD_Calculate.
	''' </summary>
	Private Sub cmdUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndo.Click
        Dim I_time As Integer

        If Flag_Undo_Saved = False Then
            Exit Sub
        End If

        With VAR_BiExp_Multi(Indice)

            For I_time = 1 To .Nb_Steps
                .Yo_SI(I_time) = Yo_Undo_SI(I_time)
                .Yinf_SI(I_time) = yinF_Undo_SI(I_time)
                .Alpha_SI(I_time) = Alpha_Undo_SI(I_time)
                .Tau1_SI(I_time) = tau1_Undo_SI(I_time)
                .Tau2_SI(I_time) = Tau2_Undo_SI(I_time)

            Next I_time

        End With

        Actualise_Frames()

        ' Step_Courant is reset to 0 before Select_Moteur runs, the same order CYD_Calculate uses.
        VAR_BiExp_Multi(Indice).Step_Courant = 0

        Navigation.Fit_Asked = 1

        Select_Moteur()

        Navigation.Fit_Asked = 0

    End Sub
	
	''' <summary>
	''' KeyData holds the modifiers above the key code: Shift is &amp;H10000, Control &amp;H20000
	''' and Alt &amp;H40000. Integer division by &amp;H10000 gives 1, 2 and 4, and the mask keeps
	''' only those bits, so Ctrl+Shift gives 3.
	''' </summary>
	Private Sub frmGEN_Fit_BiExp_Multi_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = (Shift And (1 + 2 + 4)) '1 shift, 2 control, 4 alt

    End Sub
	
    ''' <summary>
    ''' Releasing any key clears both globals, whatever key or modifier was held.
    ''' </summary>
    Private Sub frmGEN_Fit_BiExp_Multi_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
	
		Navigation.Flag_KeyCode = 0
		Navigation.Flag_KeyShift = 0
		
	End Sub
	
	Private Sub frmGEN_Fit_BiExp_Multi_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim I() As Object
		
		' KeyPreview lets the form's key handlers see keys before the focused row control does.
		KeyPreview = True
		
		' Captures the dataset that is current when the form opens; later code compares Indice
		' against this value.
		frmIndex = Indice
		
		I = InitArray(Me, "_lblFigure_", Nothing)
        ReDim lblFigure(UBound(I))
        Array.Copy(I, lblFigure, lblFigure.Length)

        ' The position comes from the application's saved settings, with 135 as the default when
        ' none was saved. FormClosed writes the values back.
        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "var_biExp_MultiLeft", "135"))

        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "var_biExp_MultiTop", "135"))

		Me.Width = 497
		
        ' A saved position past the main window's size moves the form back to 300 or 1000. The
        ' margins are 10000/60, about 166.7, and 4000/60, about 66.7.
        If Me.Top + (10000 / 60) > GEN_Info.Main_Height Then Me.Top = 300
        If Me.Left + (4000 / 60) > GEN_Info.Main_Width Then Me.Left = 1000

        BackColor = Color_EditFit
		
		cmdCalculate.BackColor = Color_Calculate
		FrameEnTeteParam.BackColor = Color_EditFit
		CheckTable.BackColor = Color_EditFit
		
		Text = VAR_InfoProperties(Indice).Name
		Navigation.Feuille_Visible(FORM_GEN_FIT_BIEXP_MULTI) = True
		
        ' Row 0 is the designer control, whose events reach this form through the Handles clauses;
        ' Actualise_Control_BiExp adds the other rows and wires them with AddHandler.
        ReDim BiExpMultiParam(0)
		BiExpMultiParam(0) = _BiExpMultiParam_0
		Actualise_Control_BiExp()
		
	End Sub
	
	''' <summary>
	''' Activation sets the global Indice back to this form's dataset, because most procedures here
	''' read Indice rather than frmIndex.
	''' </summary>
	Private Sub frmGEN_Fit_BiExp_Multi_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.GotFocus, Me.Activated
		Indice = frmIndex
	End Sub
	
    ''' <summary>
    ''' Asks only when Flag_Modif_To_Be_Saved is set and the user closed the form; other close
    ''' reasons keep the values without asking. Yes keeps the values. No copies the reset snapshot
    ''' back, resizing each array to the snapshot. Cancel stops the close.
    ''' </summary>
    Private Sub frmGEN_Fit_BiExp_Multi_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        Dim I_Message As Object

        If Flag_Modif_To_Be_Saved = False Then
            Exit Sub
        End If

        Dim Text_Message As String
        Dim MsgBoxStyle_Button As String
        Dim MsgBox_Title As String

        Text_Message = "this will terminate your fit session. Do you want to keep the values?"
        MsgBoxStyle_Button = MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question
        MsgBox_Title = ""

        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then

            I_Message = MsgBox(Text_Message, CDbl(MsgBoxStyle_Button), MsgBox_Title)

            Select Case I_Message

                Case MsgBoxResult.Yes

                    Exit Sub

                Case VB.MsgBoxResult.No

                    ' replacer les valeurs de depart.
                    With VAR_BiExp_Multi(Indice)
                        ReDim .Yo_SI(UBound(Yo_Reset_SI))
                        Array.Copy(Yo_Reset_SI, .Yo_SI, Yo_Reset_SI.Length)
                        ReDim .Yinf_SI(UBound(Yinf_Reset_SI))
                        Array.Copy(Yinf_Reset_SI, .Yinf_SI, Yinf_Reset_SI.Length)
                        ReDim .Alpha_SI(UBound(Alpha_Reset_SI))
                        Array.Copy(Alpha_Reset_SI, .Alpha_SI, Alpha_Reset_SI.Length)
                        ReDim .Tau1_SI(UBound(tau1_Reset_SI))
                        Array.Copy(tau1_Reset_SI, .Tau1_SI, tau1_Reset_SI.Length)
                        ReDim .Tau2_SI(UBound(Tau2_Reset_SI))
                        Array.Copy(Tau2_Reset_SI, .Tau2_SI, Tau2_Reset_SI.Length)
                    End With
                    Exit Sub

                Case MsgBoxResult.Cancel

                    Cancel = True

            End Select

        End If
        ' Only the Cancel answer reaches this line with Cancel True; Yes and No leave the sub
        ' earlier.
        eventArgs.Cancel = Cancel

    End Sub
	
	Private Sub frmGEN_Fit_BiExp_Multi_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Position and size are saved only in the normal window state, so a minimized or maximized
        ' form does not store its bounds.
        If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized And Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
            Call SaveSetting(My.Application.Info.Title, "Settings_v8", "var_biExp_MultiLeft", CStr(Me.Left))
            Call SaveSetting(My.Application.Info.Title, "Settings_v8", "var_biExp_MultiTop", CStr(Me.Top))
            Call SaveSetting(My.Application.Info.Title, "Settings_v8", "var_biExp_MultiWidth", CStr(Me.Width))
            Call SaveSetting(My.Application.Info.Title, "Settings_v8", "var_biExp_MultiHeight", CStr(Me.Height))
        End If
	
		Navigation.Feuille_Visible(FORM_GEN_FIT_BIEXP_MULTI) = False
		
		' If the edit-points graph was shown for this dataset while the edit-points form is
		' closed, the graph window closes along with this form.
		If VAR_DisplayGraph_EditPoints(Indice).Visible = True And Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) = False Then
			frmVAR_Graph_EditPoints(Indice).Close()
			VAR_DisplayGraph_EditPoints(Indice).Visible = False
		End If
		
		If Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) = False Then
			If VAR_DisplayGraph_EditPoints(Indice).Visible = True Then
				VAR_DisplayGraph_EditPoints(Indice).Visible = False
				Dim Indice_old As Integer
				Indice_old = Indice
				Indice = -1 ' n importe quoi
				Call GEN_Efface_GraphEditPoints()
				Indice = Indice_old
			End If
		End If
		
	End Sub
	
    ''' <summary>
    ''' Writes the stored values of VAR_BiExp_Multi(Indice) to the rows, converting from SI to
    ''' display units as value / factor - shift, and redraws the block bands. On Error Resume Next
    ''' makes any failing statement be skipped rather than stop the refresh.
    ''' </summary>
    Public Sub Actualise_Frames()
        Dim I_SI, I_time As Integer

        Dim Nb_Steps As Integer

        Dim Facteur_Unite_en_X As Double
        Dim Facteur_Unite_en_Y As Double

        Dim time_value_SI As Double

        Dim X_Gap_SI As Double

        Dim Y_Total_SI As Double
        Dim XstepSucces, CheckDecision As Boolean
        Dim Decalage_en_X As Double
        Dim Decalage_en_Y As Double

        On Error Resume Next
        If Indice = 0 Then Exit Sub
        If Indice <> frmIndex Then Exit Sub

        ' Held True until the end so that every handler fired by setting rows and check boxes
        ' returns at once. Each Exit Sub after this line resets it first, and any new exit path
        ' must do the same, or all handlers stay muted.
        Navigation.Flag_ActualiseFrames = True

        ' The rows are rebuilt when the block count has changed since they were built.
        If FrameParam_Nb <> VAR_BiExp_Multi(Indice).Nb_Steps Then Call Actualise_Control_BiExp()

        Dim Message_Error As String
        Message_Error = ""

        Message_Error = "error in unit factor, will continue with 1 check the definition of units"

        With VAR_InfoGraph_EditPoints(Indice)
            ' A unit factor of 1E-30 or less, zero or negative included, is reported and replaced
            ' by 1, because every conversion below divides by it.
            If .UnitXFactor > 1.0E-30 Then
                Facteur_Unite_en_X = .UnitXFactor
            Else
                MsgBox(Message_Error, MsgBoxStyle.OkOnly, Me.Text)
                Facteur_Unite_en_X = 1
            End If

            If .UnitYFactor > 1.0E-30 Then
                Facteur_Unite_en_Y = .UnitYFactor
            Else
                MsgBox(Message_Error, MsgBoxStyle.OkOnly, Me.Text)
                Facteur_Unite_en_Y = 1
            End If

            Decalage_en_X = .UnitXshift
            Decalage_en_Y = .UnitYshift
        End With

        ' Boolean True is -1, so negating gives 1 (Checked), and False gives 0 (Unchecked).
        CheckAll.CheckState = -All_Fit
        CheckYo.CheckState = -AllYo_Fit
        CheckYinf.CheckState = -AllyinF_Fit
        CheckAlpha.CheckState = -AllAlpha_Fit
        CheckTau1.CheckState = -Alltau1_Fit
        CheckTau2.CheckState = -AllTau2_Fit

        With VAR_BiExp_Multi(Indice)
            Nb_Steps = .Nb_Steps

            If Nb_Steps < 0 Then
                Navigation.Flag_ActualiseFrames = False
                Exit Sub
            End If

            ' Validate_X_Step rebuilds the block boundaries from the global block times; when that
            ' fails there is nothing to show.
            Call Validate_X_Step(XstepSucces)
            If XstepSucces = False Then
                Navigation.Flag_ActualiseFrames = False
                Exit Sub
            End If

            ' X_Step and Y_Step hold the Nb_Steps+1 boundaries at indices 1..Nb_Steps+1; block i
            ' runs from X_Step(i) to X_Step(i+1).
            ReDim Preserve .X_Step(Nb_Steps + 1)
            ReDim Preserve .Y_Step(Nb_Steps + 1)

            ' Each row's time is the end of its block: X_Step(i+1) converted to real X, then to
            ' display units. For example, a real end of 6 with factor 2 and shift 1 shows 6/2 - 1
            ' = 2.
            For I_time = 1 To Nb_Steps
                time_value_SI = GEN_Calcul_XReal(.X_Step(I_time + 1))
                time_value_SI = (time_value_SI / Facteur_Unite_en_X) - Decalage_en_X
                BiExpMultiParam(I_time - 1).time = Format(time_value_SI, .X_F)
            Next I_time

            ' Preserve keeps the existing values while making indices 1..Nb_Steps valid after a
            ' change in block count; added elements start at 0.
            ReDim Preserve .Yo_SI(Nb_Steps)
            ReDim Preserve .Yo_Initial_SI(Nb_Steps)
            ReDim Preserve .Yinf_SI(Nb_Steps)
            ReDim Preserve .Yinf_Initial_SI(Nb_Steps)
            ReDim Preserve .Alpha_SI(Nb_Steps)
            ReDim Preserve .Alpha_Initial_SI(Nb_Steps)
            ReDim Preserve .Tau1_SI(Nb_Steps)
            ReDim Preserve .Tau1_Initial_SI(Nb_Steps)
            ReDim Preserve .Tau2_SI(Nb_Steps)
            ReDim Preserve .Tau2_Initial_SI(Nb_Steps)

            ReDim Preserve .Yo_Fit(Nb_Steps)
            ReDim Preserve .Yinf_Fit(Nb_Steps)
            ReDim Preserve .Alpha_Fit(Nb_Steps)
            ReDim Preserve .Tau1_Fit(Nb_Steps)
            ReDim Preserve .Tau2_Fit(Nb_Steps)

            ' The snapshot is taken from the Initial arrays only once per row build, because
            ' Actualise_Control_BiExp clears the flag.
            If Flag_Reset_Initialized = False Then
                ReDim Yo_Reset_SI(Nb_Steps)
                ReDim Yinf_Reset_SI(Nb_Steps)
                ReDim Alpha_Reset_SI(Nb_Steps)
                ReDim tau1_Reset_SI(Nb_Steps)
                ReDim Tau2_Reset_SI(Nb_Steps)

                Array.Copy(.Yo_Initial_SI, Yo_Reset_SI, .Yo_Initial_SI.Length)
                Array.Copy(.Yinf_Initial_SI, Yinf_Reset_SI, .Yinf_Initial_SI.Length)
                Array.Copy(.Alpha_Initial_SI, Alpha_Reset_SI, .Alpha_Initial_SI.Length)
                Array.Copy(.Tau1_Initial_SI, tau1_Reset_SI, .Tau1_Initial_SI.Length)
                Array.Copy(.Tau2_Initial_SI, Tau2_Reset_SI, .Tau2_Initial_SI.Length)
                Flag_Reset_Initialized = True
            End If

            ' Sums Yo and Yinf over all blocks. A total below 1E-30, as after Default, is read as
            ' no values set, and defaults are derived instead.
            Y_Total_SI = 0

            For I_time = 1 To Nb_Steps
                Y_Total_SI = Y_Total_SI + .Yo_SI(I_time) + .Yinf_SI(I_time)
            Next I_time

            If Y_Total_SI < 1.0E-30 Then
                CheckDecision = True
                ' Value_Y_End_Xstep fills Y_Step with a linear fit evaluated at each boundary; if
                ' it fails, the refresh stops here.
                Call Value_Y_End_Xstep(CheckDecision)

                If CheckDecision = False Then
                    Navigation.Flag_ActualiseFrames = False
                    Exit Sub
                End If
                ' Defaults per block: Yo is the linear value at the block start, Yinf the value at
                ' its end, Alpha 1 and each tau a third of the block width. For example, a block 3
                ' wide with factor 1 and no shift shows a tau of 1. Only Alpha and the taus are
                ' written to the stored arrays here; Yo and Yinf reach them when Validate_Renamed
                ' reads the rows.
                For I_time = 1 To Nb_Steps

                    X_Gap_SI = GEN_Calcul_XReal(.X_Step(I_time + 1)) - GEN_Calcul_XReal(.X_Step(I_time))

                    ' A block of zero or negative width stops the refresh at that block, leaving
                    ' the later rows as they were.
                    If X_Gap_SI < 1.0E-30 Then
                        Navigation.Flag_ActualiseFrames = False
                        Exit Sub
                    End If

                    BiExpMultiParam(I_time - 1).Yo = Format((.Y_Step(I_time) / Facteur_Unite_en_Y) - Decalage_en_Y, .Yo_F)

                    BiExpMultiParam(I_time - 1).Yinf = Format((.Y_Step(I_time + 1) / Facteur_Unite_en_Y) - Decalage_en_Y, .Yinf_F)

                    If (.Alpha_SI(I_time) < 1.0E-30) Then .Alpha_SI(I_time) = 1

                    BiExpMultiParam(I_time - 1).Alpha = Format(.Alpha_SI(I_time), .Alpha_F)

                    If (.Tau1_SI(I_time) < 1.0E-30) Then .Tau1_SI(I_time) = 1 / 3

                    time_value_SI = .Tau1_SI(I_time) * X_Gap_SI
                    time_value_SI = (time_value_SI / Facteur_Unite_en_X) - Decalage_en_X
                    BiExpMultiParam(I_time - 1).Tau1 = Format(time_value_SI, .Tau1_F)

                    If (.Tau2_SI(I_time) < 1.0E-30) Then .Tau2_SI(I_time) = 1 / 3

                    time_value_SI = .Tau2_SI(I_time) * X_Gap_SI
                    time_value_SI = (time_value_SI / Facteur_Unite_en_X) - Decalage_en_X
                    BiExpMultiParam(I_time - 1).Tau2 = Format(time_value_SI, .Tau2_F)
                Next I_time
            Else
                For I_time = 1 To Nb_Steps
                    X_Gap_SI = GEN_Calcul_XReal(.X_Step(I_time + 1)) - GEN_Calcul_XReal(.X_Step(I_time))

                    If X_Gap_SI < 1.0E-30 Then
                        Navigation.Flag_ActualiseFrames = False
                        Exit Sub
                    End If

                    BiExpMultiParam(I_time - 1).Yo = Format((.Yo_SI(I_time) / Facteur_Unite_en_Y) - Decalage_en_Y, .Yo_F)

                    BiExpMultiParam(I_time - 1).Yinf = Format((.Yinf_SI(I_time) / Facteur_Unite_en_Y) - Decalage_en_Y, .Yinf_F)

                    BiExpMultiParam(I_time - 1).Alpha = Format(.Alpha_SI(I_time), .Alpha_F)

                    ' Reverses the fraction stored by Validate_Renamed: the fraction times the
                    ' block width, then the unit conversion.
                    time_value_SI = .Tau1_SI(I_time) * X_Gap_SI
                    time_value_SI = (time_value_SI / Facteur_Unite_en_X) - Decalage_en_X
                    BiExpMultiParam(I_time - 1).Tau1 = Format(time_value_SI, .Tau1_F)


                    time_value_SI = .Tau2_SI(I_time) * X_Gap_SI
                    time_value_SI = (time_value_SI / Facteur_Unite_en_X) - Decalage_en_X
                    BiExpMultiParam(I_time - 1).Tau2 = Format(time_value_SI, .Tau2_F)
                Next I_time
            End If

            ' The shared formats go to every row, so a format taken from one row by
            ' Actualise_Format spreads to all rows.
            For I_time = 1 To Nb_Steps
                BiExpMultiParam(I_time - 1).TxtTime_F = .X_F
                BiExpMultiParam(I_time - 1).TxtYo_F = .Yo_F
                BiExpMultiParam(I_time - 1).TxtYinf_F = .Yinf_F
                BiExpMultiParam(I_time - 1).TxtAlpha_F = .Alpha_F
                BiExpMultiParam(I_time - 1).TxtTau1_F = .Tau1_F
                BiExpMultiParam(I_time - 1).TxtTau2_F = .Tau2_F

                ' Negating the stored Boolean gives 1 for True and 0 for False.
                BiExpMultiParam(I_time - 1).FitYo = -.Yo_Fit(I_time)
                BiExpMultiParam(I_time - 1).FitYinf = -.Yinf_Fit(I_time)
                BiExpMultiParam(I_time - 1).FitAlpha = -.Alpha_Fit(I_time)
                BiExpMultiParam(I_time - 1).FitTau1 = -.Tau1_Fit(I_time)
                BiExpMultiParam(I_time - 1).FitTau2 = -.Tau2_Fit(I_time)

            Next I_time

        End With

        'dans tous les cas

        With Me
            I_time = 0            'ligne de temps
            I_SI = 0          ' pour parametres par ligne de temps

            'Elimine les bandes de couleurs existant avant recalcul
            If Not ColorBands Is Nothing Then
                ' Bands from the previous refresh are taken out of the chart's tool list and
                ' disposed before new ones are made, so bands do not pile up across refreshes.
                For Each ColorBandeItem As Steema.TeeChart.Tools.ColorBand In ColorBands
                    For Each Candidat As Steema.TeeChart.Tools.Tool In frmVAR_Graph_EditPoints(frmIndex).TChart.Tools
                        If ColorBandeItem Is Candidat Then
                            frmVAR_Graph_EditPoints(frmIndex).TChart.Tools.Remove(Candidat)
                            Exit For
                        End If
                    Next
                    ColorBandeItem.Dispose()
                Next
            End If
            ColorBands = Nothing

            'recree des bandes de couleur selon besoin(functioncheckbox true)
            For Each bxpM As Global.QUARIDOR.ControlBiExpMulti In BiExpMultiParam
                If bxpM.isOneChecked Then
                    ReDim Preserve ColorBands(I_time)
                    ColorBands(I_time) = New Steema.TeeChart.Tools.ColorBand(frmVAR_Graph_EditPoints(frmIndex).TChart.Chart)
                    With ColorBands(I_time)
                        .Axis = frmVAR_Graph_EditPoints(frmIndex).TChart.Axes.Bottom
                        .Brush.Color = System.Drawing.Color.Yellow
                        .Brush.Transparency = 50
                        .Pen.Transparency = 100
                        .Active = True

                        X_Gap_SI = GEN_Calcul_XReal(VAR_BiExp_Multi(Indice).X_Step(I_SI + 1))
                        .Start = (X_Gap_SI / Facteur_Unite_en_X) - Decalage_en_X
                        X_Gap_SI = GEN_Calcul_XReal(VAR_BiExp_Multi(Indice).X_Step(I_SI + 2))
                        .End = (X_Gap_SI / Facteur_Unite_en_X) - Decalage_en_X
                    End With
                    I_time = I_time + 1
                End If
                I_SI = I_SI + 1
            Next


        End With

        Navigation.Flag_ActualiseFrames = False

    End Sub
	
    ''' <summary>
    ''' Copies the number formats of the focused row into the dataset's shared formats; the next
    ''' Actualise_Frames pushes them to every row. Nothing changes when the focus is not on a row.
    ''' </summary>
    Public Sub Actualise_Format()
        Dim Index As Integer
        On Error Resume Next
        If TypeOf Me.ActiveControl Is ControlBiExpMulti Then
            Index = findIndexOfCOntrolBiExpMulti(Me.ActiveControl, BiExpMultiParam)
            With VAR_BiExp_Multi(Indice)
                .X_F = BiExpMultiParam(Index).TxtTime_F
                .Yo_F = BiExpMultiParam(Index).TxtYo_F
                .Yinf_F = BiExpMultiParam(Index).TxtYinf_F
                .Alpha_F = BiExpMultiParam(Index).TxtAlpha_F
                .Tau1_F = BiExpMultiParam(Index).TxtTau1_F
                .Tau2_F = BiExpMultiParam(Index).TxtTau2_F

            End With
        End If
    End Sub
	
	Private Sub cmdCalculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculate.Click
		
		' Zero blocks usually means the block times changed while this form was open.
		If VAR_BiExp_Multi(Indice).Nb_Steps = 0 Then
			MsgBox("Error : it looks like no block times exist." & vbCrLf & "It may happen if changes have been done on block times with the fit window open." & vbCrLf & "Try to close and open the fit window.")
			Exit Sub
		End If
		
		With VAR_BiExp_Multi(Indice)
			
			' The undo copy holds the stored values from before this click's Validate_Renamed, so
			' edits typed since the last validation are not in it. Whole arrays are copied, index
			' 0 included.
			ReDim Yo_Undo_SI(.Nb_Steps)
			ReDim yinF_Undo_SI(.Nb_Steps)
			ReDim Alpha_Undo_SI(.Nb_Steps)
			ReDim tau1_Undo_SI(.Nb_Steps)
			ReDim Tau2_Undo_SI(.Nb_Steps)
			
            Array.Copy(.Yo_SI, Yo_Undo_SI, .Yo_SI.Length)
            Array.Copy(.Yinf_SI, yinF_Undo_SI, .Yinf_SI.Length)
            Array.Copy(.Alpha_SI, Alpha_Undo_SI, .Alpha_SI.Length)
            Array.Copy(.Tau1_SI, tau1_Undo_SI, .Tau1_SI.Length)
            Array.Copy(.Tau2_SI, Tau2_Undo_SI, .Tau2_SI.Length)

        End With
		
		Flag_Undo_Saved = True
		
		Flag_Modif_To_Be_Saved = True
		
		' Validation runs before the fit so that the fit uses the values and flags now shown.
		Validate_Renamed()
		
		CYD_Calculate()
		
	End Sub
	
	''' <summary>
	''' Refreshes the rows and clears the pending-change flag, so closing afterwards does not ask.
	''' </summary>
	Private Sub cmdAccept_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAccept.Click
		Actualise_Frames()
		Flag_Modif_To_Be_Saved = False
	End Sub
	
	''' <summary>
	''' Copies back the snapshot of the Initial values for blocks 1..Nb_Steps, refreshes, and clears
	''' the pending-change flag.
	''' </summary>
	Private Sub cmdReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReset.Click
		Dim I_time As Integer
		
		With VAR_BiExp_Multi(Indice)
			For I_time = 1 To .Nb_Steps
				.Yo_SI(I_time) = Yo_Reset_SI(I_time)
				.Yinf_SI(I_time) = Yinf_Reset_SI(I_time)
				.Alpha_SI(I_time) = Alpha_Reset_SI(I_time)
				.Tau1_SI(I_time) = tau1_Reset_SI(I_time)
				.Tau2_SI(I_time) = Tau2_Reset_SI(I_time)
			Next I_time
		End With
		
		Actualise_Frames()
		
		Flag_Modif_To_Be_Saved = False
		
	End Sub
	
	''' <summary>
	''' Checks the block boundaries, then counts points per block, fits each block and refreshes. A
	''' failed check ends at the label, which shows the message. Analytical_Type is set to "biExp
	''' Multi-Step" on both paths.
	''' </summary>
	Private Sub CYD_Calculate()
		Dim I_time, Iapres_Nb_Steps As Integer
		Dim Message_Error As String
		Message_Error = ""
		
		If Indice = 0 Then
			Exit Sub
		End If
		
		Iapres_Nb_Steps = Indice
		
		With VAR_BiExp_Multi(Indice)
			
			Dim Nb_Steps_SauvePo As Integer
			Nb_Steps_SauvePo = .Nb_Steps
			
			If Nb_Steps_SauvePo = 0 Then
				Message_Error = " error: no data"
			' X_Step(2) is the end of the first block in X_Step units; a value below 1E-100 means
			' the first block has no width.
			ElseIf .X_Step(2) < 1.0E-100 Then 
				Message_Error = "First block has a zero final time. Please check block time values"
			Else
				' Boundaries must not decrease, though equal neighbours pass. For example, 0, 0.3,
				' 0.2 fails at index 3, since 0.2 < 0.3.
				For I_time = 3 To Nb_Steps_SauvePo + 1
					If .X_Step(I_time) < .X_Step(I_time - 1) Then
						Message_Error = "Final time of blocks must be increasing. Please check block time values"
						GoTo Erreur_infos_insuffisantes
					End If
				Next I_time
				
				VAR_InfoProperties(Indice).Analytical_Type = "biExp Multi-Step"
				Call Calcul_NbPoints_par_Step()
				Call Multi_Step_Fit()
				Call Actualise_Frames()
				VAR_BiExp_Multi(Indice).Step_Courant = 0
				
				' Fit_Asked is 1 only while Select_Moteur runs.
				Navigation.Fit_Asked = 1
				
				Select_Moteur()
				
				Navigation.Fit_Asked = 0
				
				Exit Sub
				
			End If
			
		End With
		
Erreur_infos_insuffisantes: 
		VAR_InfoProperties(Indice).Analytical_Type = "biExp Multi-Step"
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		
		MsgBox(Message_Error)
		
	End Sub
	
    ''' <summary>
    ''' Fits each block on its own with the single bi-exponential fit, using dataset slot 62 as
    ''' scratch. Points are taken in order from VAR_EditPoints(Indice), and Index_Point runs across
    ''' all blocks. It therefore advances by Max_Points even for skipped blocks, so that each block
    ''' reads its own points.
    ''' </summary>
    Private Sub Multi_Step_Fit()
        Dim I_Point, Max_Points, I_time_step, Nb_Steps, Index_Point, Iapres_Nb_Steps As Integer

        Dim Message_Error As String
        Message_Error = ""

        If Indice = 0 Then Exit Sub

        Iapres_Nb_Steps = Indice
        Nb_Steps = VAR_BiExp_Multi(Indice).Nb_Steps ' ne pas le changer pendant la fonction

        Index_Point = 0

        ' ReDim Preserve can only change the last dimension, which is why the point index is the
        ' second dimension of Values_SI.
        ReDim VAR_DataPoints(62).Values_SI(3, 1)

        For I_time_step = 1 To Nb_Steps

            Max_Points = VAR_BiExp_Multi(Indice).Nb_Points_par_Step(I_time_step)

            With BiExpMultiParam(I_time_step - 1)
                ' A block whose row has no fit flag set is skipped, but its points are still
                ' stepped over.
                If .FitAlpha + .FitTau1 + .FitTau2 + .FitYinf + .FitYo = 0 Then

                    Index_Point = Index_Point + Max_Points

                Else

                    ' Blocks with fewer than five points are skipped, and their numbers are
                    ' appended to one message shown at the end. For example, skipping blocks 2 and
                    ' 4 ends the text with "2 4 ".
                    If Max_Points < 5 Then

                        If Message_Error = "" Then
                            Message_Error = "The number of points must be at least five per step." & vbCrLf & vbCrLf & _
                                "Please note that a point on a frontier between two steps" & vbCrLf & _
                                "is included in the second step." & vbCrLf & vbCrLf & _
                                "Nothing done for block time number: "

                        End If
                        Message_Error = Message_Error & I_time_step & " "

                        Index_Point = Index_Point + Max_Points

                    Else
                        With VAR_DataPoints(62)
                            ReDim Preserve .Values_SI(3, Max_Points)

                            .NbPoints = Max_Points

                            For I_Point = 1 To Max_Points
                                Index_Point = Index_Point + 1
                                .Values_SI(1, I_Point) = VAR_EditPoints(Indice).Values_SI(1, Index_Point)

                                .Values_SI(2, I_Point) = VAR_EditPoints(Indice).Values_SI(2, Index_Point)

                                ' Column 3 of every copied point is set to 1.
                                .Values_SI(3, I_Point) = 1

                            Next I_Point

                        End With

                        ' The global routines act on the dataset named by Indice, so Indice is
                        ' switched to 62 around each call and restored right after. Code added
                        ' between such a pair that reads Indice would see 62.
                        Indice = 62
                        ' donc les VAR_DataPoints sont charges dans VAR_DataPoints

                        Call GEN_DataPoints_to_EditPoints()
                        ' donc les VAR_DataPoints sont lus dans VAR_EditPoints

                        Indice = Iapres_Nb_Steps

                        ' Slot 62's X range becomes the real bounds of this block.
                        With VAR_InfoProperties(62)
                            .LowerX_Values_SI = GEN_Calcul_XReal(VAR_BiExp_Multi(Indice).X_Step(I_time_step))
                            .LargerX_Values_SI = GEN_Calcul_XReal(VAR_BiExp_Multi(Indice).X_Step(I_time_step + 1))
                            .Analytical_Type = "bi-exponential"
                        End With

                        ' Fit flags and starting values for this block come from its stored
                        ' arrays, and the fit starts from the Initial values.
                        With VAR_BiExpFit(62)
                            .Yo_Fit = VAR_BiExp_Multi(Indice).Yo_Fit(I_time_step)

                            .Yinf_Fit = VAR_BiExp_Multi(Indice).Yinf_Fit(I_time_step)

                            .Alpha_Fit = VAR_BiExp_Multi(Indice).Alpha_Fit(I_time_step)

                            .Tau1_Fit = VAR_BiExp_Multi(Indice).Tau1_Fit(I_time_step)

                            .Tau2_Fit = VAR_BiExp_Multi(Indice).Tau2_Fit(I_time_step)

                            .Yo_Initial_SI = VAR_BiExp_Multi(Indice).Yo_Initial_SI(I_time_step)

                            .Yinf_Initial_SI = VAR_BiExp_Multi(Indice).Yinf_Initial_SI(I_time_step)

                            .Alpha_Initial_SI = VAR_BiExp_Multi(Indice).Alpha_Initial_SI(I_time_step)

                            .Tau1_Initial_SI = VAR_BiExp_Multi(Indice).Tau1_Initial_SI(I_time_step)

                            .Tau2_Initial_SI = VAR_BiExp_Multi(Indice).Tau2_Initial_SI(I_time_step)

                            If Math.Abs(.Yinf_Initial_SI - .Yo_Initial_SI) < 1.0E-30 Then
                                .Yinf_Initial_SI = .Yo_Initial_SI * 1#
                            End If

                            .Yo_SI = .Yo_Initial_SI

                            .Yinf_SI = .Yinf_Initial_SI

                            .Alpha_SI = .Alpha_Initial_SI

                            .Tau1_SI = .Tau1_Initial_SI

                            .Tau2_SI = .Tau2_Initial_SI
                        End With

                        Indice = 62
                        ' donc les VAR_Fit sont charges dans VAR_Fit
                        Call GEN_CalculFit_Fit()
                        ' donc les VAR_Fit sont lus dans VAR_BiExpFit
                        Indice = Iapres_Nb_Steps

                        ' The fitted values replace this block's current values, while the Initial
                        ' arrays keep the starting values.
                        VAR_BiExp_Multi(Indice).Yinf_SI(I_time_step) = VAR_BiExpFit(62).Yinf_SI
                        VAR_BiExp_Multi(Indice).Yo_SI(I_time_step) = VAR_BiExpFit(62).Yo_SI
                        VAR_BiExp_Multi(Indice).Alpha_SI(I_time_step) = VAR_BiExpFit(62).Alpha_SI
                        VAR_BiExp_Multi(Indice).Tau1_SI(I_time_step) = VAR_BiExpFit(62).Tau1_SI
                        VAR_BiExp_Multi(Indice).Tau2_SI(I_time_step) = VAR_BiExpFit(62).Tau2_SI

                    End If

                End If

            End With

        Next I_time_step

        ' The point counts of both scratch slots are cleared once every block is done.
        VAR_DataPoints(62).NbPoints = 0
        VAR_EditPoints(62).NbPoints = 0

        Indice = Iapres_Nb_Steps

        If Message_Error <> "" Then
            MsgBox(Message_Error)
        End If

    End Sub
	
	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Call Validate_Renamed()
		
	End Sub
	
    ''' <summary>
    ''' Reads every row into the stored arrays. These are first cleared by ReDim without Preserve,
    ''' so a field that is not numeric leaves 0 for its block. Values pass through the shown text,
    ''' so they keep only the precision of each column's format. Display to SI is (value + shift) *
    ''' factor: with factor 2 and shift 1, a shown 4 gives 10, the inverse of Actualise_Frames (10/2
    ''' - 1 = 4).
    ''' </summary>
    Public Sub Validate_Renamed()
        Dim factX_SI, factY_SI, decalX_SI, decalY_SI As Double
        Dim I_time, Nb_Steps As Integer
        Dim X_Gap_SI, time_SI As Double

        On Error Resume Next


        If Indice = 0 Then Exit Sub
        If Indice <> frmIndex Then Exit Sub

        Dim Message_Error As String
        Message_Error = ""

        Message_Error = "error in unit factor, will continue with 1 check the definition of units"

        With VAR_InfoGraph_EditPoints(Indice)
            If .UnitXFactor > 1.0E-30 Then
                factX_SI = .UnitXFactor
            Else
                MsgBox(Message_Error, MsgBoxStyle.OkOnly, Me.Text)
                factX_SI = 1
            End If

            If .UnitYFactor > 1.0E-30 Then
                factY_SI = .UnitYFactor
            Else
                MsgBox(Message_Error, MsgBoxStyle.OkOnly, Me.Text)
                factY_SI = 1
            End If

            decalX_SI = .UnitXshift
            decalY_SI = .UnitYshift
        End With

        Navigation.Feuille_Focus = 33

        Navigation.Modif = True

        ' Column states are recomputed from the rows before anything else, so the coming refresh
        ' shows matching column boxes.
        Call Validate_Check_Boxes()

        With VAR_BiExp_Multi(Indice)

            Nb_Steps = .Nb_Steps

            If Nb_Steps = 0 Then
                Exit Sub
            End If

            ReDim .Yo_SI(Nb_Steps)
            ReDim .Yo_Initial_SI(Nb_Steps)
            ReDim .Yinf_SI(Nb_Steps)
            ReDim .Yinf_Initial_SI(Nb_Steps)
            ReDim .Alpha_SI(Nb_Steps)
            ReDim .Alpha_Initial_SI(Nb_Steps)
            ReDim .Tau1_SI(Nb_Steps)
            ReDim .Tau1_Initial_SI(Nb_Steps)
            ReDim .Tau2_SI(Nb_Steps)
            ReDim .Tau2_Initial_SI(Nb_Steps)

            ReDim .Yo_Fit(Nb_Steps)
            ReDim .Yinf_Fit(Nb_Steps)
            ReDim .Alpha_Fit(Nb_Steps)
            ReDim .Tau1_Fit(Nb_Steps)
            ReDim .Tau2_Fit(Nb_Steps)

            For I_time = 1 To Nb_Steps

                X_Gap_SI = GEN_Calcul_XReal(.X_Step(I_time + 1)) - GEN_Calcul_XReal(.X_Step(I_time))

                ' A block of zero or negative width stops the read at that block, leaving later
                ' blocks at 0 and skipping the refresh.
                If X_Gap_SI < 1.0E-30 Then
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End If

                If loIsNumeric(BiExpMultiParam(I_time - 1).Yo) Then
                    time_SI = BiExpMultiParam(I_time - 1).Yo
                    .Yo_SI(I_time) = (time_SI + decalY_SI) * factY_SI
                    ' The same value becomes both current and Initial, so an edited value is also
                    ' the fit's starting point.
                    .Yo_Initial_SI(I_time) = .Yo_SI(I_time)
                End If


                If loIsNumeric(BiExpMultiParam(I_time - 1).Yinf) Then
                    time_SI = BiExpMultiParam(I_time - 1).Yinf
                    .Yinf_SI(I_time) = (time_SI + decalY_SI) * factY_SI
                    .Yinf_Initial_SI(I_time) = .Yinf_SI(I_time)
                End If


                If loIsNumeric(BiExpMultiParam(I_time - 1).Alpha) Then
                    time_SI = BiExpMultiParam(I_time - 1).Alpha
                    ' Alpha has no unit and is stored without conversion.
                    .Alpha_SI(I_time) = time_SI
                    .Alpha_Initial_SI(I_time) = .Alpha_SI(I_time)
                End If


                If loIsNumeric(BiExpMultiParam(I_time - 1).Tau1) Then
                    time_SI = BiExpMultiParam(I_time - 1).Tau1
                    ' A tau is stored as a fraction of its block's width in real X units. For
                    ' example, with unit factor 1, no unit shift, a block 2 wide and an entered
                    ' tau of 0.5 are stored as 0.25.
                    .Tau1_SI(I_time) = (time_SI + decalX_SI) * factX_SI / X_Gap_SI
                    .Tau1_Initial_SI(I_time) = .Tau1_SI(I_time)
                End If


                If loIsNumeric(BiExpMultiParam(I_time - 1).Tau2) Then
                    time_SI = BiExpMultiParam(I_time - 1).Tau2
                    .Tau2_SI(I_time) = (time_SI + decalX_SI) * factX_SI / X_Gap_SI
                    .Tau2_Initial_SI(I_time) = .Tau2_SI(I_time)
                End If

                ' Any nonzero row flag is stored as True.
                If BiExpMultiParam(I_time - 1).FitYo Then
                    .Yo_Fit(I_time) = True
                Else
                    .Yo_Fit(I_time) = False
                End If


                If BiExpMultiParam(I_time - 1).FitYinf Then
                    .Yinf_Fit(I_time) = True
                Else
                    .Yinf_Fit(I_time) = False
                End If


                If BiExpMultiParam(I_time - 1).FitAlpha Then
                    .Alpha_Fit(I_time) = True
                Else
                    .Alpha_Fit(I_time) = False
                End If


                If BiExpMultiParam(I_time - 1).FitTau1 Then
                    .Tau1_Fit(I_time) = True
                Else
                    .Tau1_Fit(I_time) = False
                End If


                If BiExpMultiParam(I_time - 1).FitTau2 Then
                    .Tau2_Fit(I_time) = True
                Else
                    .Tau2_Fit(I_time) = False
                End If

            Next I_time

        End With

        ' The format update comes first, so the refresh then pushes the focused row's formats to
        ' all rows.
        Call Actualise_Format()
        Call Actualise_Frames()

    End Sub
	
	''' <summary>
	''' Counts points per block by walking the points in order. A point counts in the current block
	''' while its X is below the block's end; otherwise the block advances and the same point is
	''' tested again through Test_Point. A point on a boundary therefore counts in the later block,
	''' points past the last end are not counted, and points before the first boundary count in
	''' block 1. Block ends 2 and 5 with points at 1, 2, 3 and 6 give counts 1 and 2.
	''' </summary>
	Public Sub Calcul_NbPoints_par_Step()
		Dim Index_Point, I_time As Short
		Dim Nb_Points As Integer
		Dim X_Step_SI As Double
		
		If Indice = 0 Then
			Exit Sub
		End If
		
		With VAR_BiExp_Multi(Indice)
			
			If .Nb_Steps = 0 Then
				Exit Sub
			End If
			
			Nb_Points = VAR_EditPoints(Indice).NbPoints
			If Nb_Points = 0 Then
				Exit Sub
			End If
			
			ReDim .Nb_Points_par_Step(.Nb_Steps)
			
			I_time = 1
			
			.Nb_Points_par_Step(1) = 0
			
			For Index_Point = 1 To Nb_Points
Test_Point:
				X_Step_SI = GEN_Calcul_XReal(.X_Step(I_time + 1))
				
				If VAR_EditPoints(Indice).Values_SI(1, Index_Point) < X_Step_SI Then
					.Nb_Points_par_Step(I_time) = .Nb_Points_par_Step(I_time) + 1
				Else
					I_time = I_time + 1
					' The walk stops at the first point beyond the last block, so block membership
					' follows point order and the points are taken to be in ascending X.
					If I_time > .Nb_Steps Then Exit Sub
					GoTo Test_Point
				End If
			Next Index_Point
			
		End With
		
	End Sub
	
	''' <summary>
	''' Closes any open table with this dataset's title, so at most one exists and unchecking the
	''' box only closes it. Otherwise it builds a tab-separated text table of the stored values, one
	''' line per index 0..Nb_Steps, and hands it to a new frmGEN_Table.
	''' </summary>
	Private Sub LanceTable_Parameters()
		Dim I_time As Integer
		Dim Facteur_Unite_en_X As Double
		Dim Facteur_Unite_en_Y As Double
		Dim Decalage_en_X As Double
		Dim Decalage_en_Y As Double
		Dim Window_Title, Message_Error As String
		Dim I_search As Object
		Dim Table_Data_Initial_SI, Table_Data_final_SI As Double
		
		If Indice = 0 Then Exit Sub
		
		Window_Title = VAR_InfoProperties(Indice).Name & ": bi-exponential multi-step fit parameters"
		
		For	Each I_search In Application.OpenForms
			If I_search.text = Window_Title Then
				I_search.Close()
				Exit For
			End If
		Next I_search
		
		If CheckTable.CheckState = System.Windows.Forms.CheckState.Unchecked Then Exit Sub
		Dim new_form As frmGEN_Table
        new_form = New frmGEN_Table
        new_form.Text = Window_Title
		new_form.Show()
		
		Message_Error = "error in unit factor, will continue with 1 can be corrected by redifining units on graph"
		
		With VAR_InfoGraph_EditPoints(Indice)
			If .UnitXFactor > 1.0E-30 Then
				Facteur_Unite_en_X = .UnitXFactor
			Else
				MsgBox(Message_Error)
				Facteur_Unite_en_X = 1
			End If
			
			If .UnitYFactor > 1.0E-30 Then
				Facteur_Unite_en_Y = .UnitYFactor
			Else
				MsgBox(Message_Error)
				Facteur_Unite_en_Y = 1
			End If
			
			Decalage_en_X = .UnitXshift
			Decalage_en_Y = .UnitYshift
			
		End With
		
		With GEN_TableData
			.NbCol = 5
            
            .NbRow = VAR_BiExp_Multi(Indice).Nb_Steps
            ' With zero blocks the new table window stays open but receives no data.
            If .NbRow = 0 Then Exit Sub
			ReDim .tableau(.NbRow)
			ReDim .header(.NbCol)
			
			.header(0) = "time (" & VAR_InfoGraph_EditPoints(Indice).UnitX & ")"
			
			For I_time = 0 To .NbRow
                Table_Data_Initial_SI = GEN_Calcul_XReal(VAR_BiExp_Multi(Indice).X_Step(I_time + 1))
				Table_Data_final_SI = (Table_Data_Initial_SI / Facteur_Unite_en_X) - Decalage_en_X
                .tableau(I_time) = .tableau(I_time) & vbTab & Format(Table_Data_final_SI, VAR_BiExp_Multi(Indice).X_F)
			Next I_time
			
			
			.header(1) = "Yo (" & VAR_InfoGraph_EditPoints(Indice).UnitY & ")"
			For I_time = 0 To .NbRow
                Table_Data_Initial_SI = VAR_BiExp_Multi(Indice).Yo_SI(I_time)
				Table_Data_final_SI = (Table_Data_Initial_SI / Facteur_Unite_en_Y) - Decalage_en_Y
                .tableau(I_time) = .tableau(I_time) & vbTab & Format(Table_Data_final_SI, VAR_BiExp_Multi(Indice).Yo_F)
			Next I_time
			
			.header(2) = "Yinf (" & VAR_InfoGraph_EditPoints(Indice).UnitY & ")"
			For I_time = 0 To .NbRow
                Table_Data_Initial_SI = VAR_BiExp_Multi(Indice).Yinf_SI(I_time)
				Table_Data_final_SI = (Table_Data_Initial_SI / Facteur_Unite_en_Y) - Decalage_en_Y
                .tableau(I_time) = .tableau(I_time) & vbTab & Format(Table_Data_final_SI, VAR_BiExp_Multi(Indice).Yinf_F)
			Next I_time
			
			.header(3) = "Alpha"
			For I_time = 0 To .NbRow
                .tableau(I_time) = .tableau(I_time) & vbTab & Format(VAR_BiExp_Multi(Indice).Alpha_SI(I_time), VAR_BiExp_Multi(Indice).Alpha_F)
            Next I_time
			
			.header(4) = "Tau1 (" & VAR_InfoGraph_EditPoints(Indice).UnitX & ")"
			For I_time = 0 To .NbRow
                ' Tau in display units is the stored fraction times the block width, then the unit
                ' conversion, as in Actualise_Frames.
                Table_Data_Initial_SI = GEN_Calcul_XReal(VAR_BiExp_Multi(Indice).X_Step(I_time + 1)) - GEN_Calcul_XReal(VAR_BiExp_Multi(Indice).X_Step(I_time))
                Table_Data_Initial_SI = VAR_BiExp_Multi(Indice).Tau1_SI(I_time) * Table_Data_Initial_SI
                Table_Data_final_SI = (Table_Data_Initial_SI / Facteur_Unite_en_X) - Decalage_en_X
                .tableau(I_time) = .tableau(I_time) & vbTab & Format(Table_Data_final_SI, VAR_BiExp_Multi(Indice).Tau1_F)
            Next I_time
			
			.header(5) = "Tau2 (" & VAR_InfoGraph_EditPoints(Indice).UnitX & ")"
			For I_time = 0 To .NbRow
                Table_Data_Initial_SI = GEN_Calcul_XReal(VAR_BiExp_Multi(Indice).X_Step(I_time + 1)) - GEN_Calcul_XReal(VAR_BiExp_Multi(Indice).X_Step(I_time))
                Table_Data_Initial_SI = VAR_BiExp_Multi(Indice).Tau2_SI(I_time) * Table_Data_Initial_SI
                Table_Data_final_SI = (Table_Data_Initial_SI / Facteur_Unite_en_X) - Decalage_en_X
                .tableau(I_time) = .tableau(I_time) & vbTab & Format(Table_Data_final_SI, VAR_BiExp_Multi(Indice).Tau2_F)
            Next I_time
            ' All lines are joined with vbCr into element 1, and the headers into header(1) led by
            ' a tab; Actualise_Table receives the arrays in that form.
            .tableau(1) = Join(.tableau, vbCr)
            .header(1) = vbTab + Join(.header, vbTab)
			
		End With
		
        new_form.Actualise_Table(GEN_TableData.NbCol, GEN_TableData.NbRow, GEN_TableData.tableau, GEN_TableData.header)

    End Sub
	
    ''' <summary>
    ''' Switches the dataset's type to "linear", runs GEN_CalculFit_Fit, and evaluates
    ''' Calcul_Analytical at each of the Nb_Steps+1 boundaries into Y_Step. The type is set back to
    ''' "biExp Multi-Step" on both success and failure. succes carries the outcome, and zero blocks
    ''' give False.
    ''' </summary>
    Private Sub Value_Y_End_Xstep(ByRef succes As Boolean)
        Dim I_time As Short
        Dim Y_SI As Double

        Dim Message_Error As String
        Message_Error = ""

        With VAR_BiExp_Multi(Indice)

            If .Nb_Steps = 0 Then
                Message_Error = " error: no data or no block times."
                succes = False
            Else
                ReDim Preserve .Y_Step(.Nb_Steps + 1)

                VAR_InfoProperties(Indice).Analytical_Type = "linear"

                Call GEN_CalculFit_Fit()

                For I_time = 1 To .Nb_Steps + 1

                    Call Calcul_Analytical(.X_Step(I_time), Y_SI, succes)
                    If succes Then
                        .Y_Step(I_time) = Y_SI
                    Else
                        Message_Error = "error in calculation"
                        VAR_InfoProperties(Indice).Analytical_Type = "biExp Multi-Step"
                        MsgBox(Message_Error)
                        Exit Sub
                    End If

                Next I_time

                VAR_InfoProperties(Indice).Analytical_Type = "biExp Multi-Step"

            End If
        End With

    End Sub
	
    ''' <summary>
    ''' Rebuilds X_Step: index 1 is fixed at 0, and index i takes global block time i, clamped to
    ''' the dataset's largest X and converted by GEN_Calcul_XAdim. For example, with a largest X of
    ''' 10, a block time of 12 becomes 10. It fails with no blocks or with an X range under 1E-10.
    ''' </summary>
    Private Sub Validate_X_Step(ByRef succes As Boolean)
        Dim X_Range_initial_SI, X_Range_final_SI, DevX_Gap_SI, X_Gap_SI, time_value_Real As Double

        Dim I_time As Short

        Dim Message_Error As String
        Message_Error = ""

        With VAR_BiExp_Multi(Indice)
            succes = True

            If .Nb_Steps = 0 Then
                succes = False
            Else

                X_Range_initial_SI = VAR_InfoProperties(Indice).LowerX_Values_SI
                X_Range_final_SI = VAR_InfoProperties(Indice).LargerX_Values_SI
                X_Gap_SI = X_Range_final_SI - X_Range_initial_SI

                If X_Gap_SI < 0.0000000001 Then
                    Message_Error = " error: variation in t variable is less than 10^-10"
                    succes = False
                Else
                    ReDim .X_Step(.Nb_Steps + 1)

                    .X_Step(1) = 0 ' no possibilities to change it (labels say 1st block value is 0)

                    For I_time = 2 To .Nb_Steps + 1
                        time_value_Real = GEN_Info.BlocTimes_T(I_time)
                        If time_value_Real > X_Range_final_SI Then time_value_Real = X_Range_final_SI
                        DevX_Gap_SI = GEN_Calcul_XAdim(time_value_Real)
                        .X_Step(I_time) = DevX_Gap_SI
                    Next I_time
                End If
            End If
        End With

    End Sub
	
	''' <summary>
	''' Sets the block count to one less than the number of block times, so 3 block times give 2
	''' blocks. It then builds rows 1..N-1, wires their events, stacks each under the previous one
	''' at left 8, and sets the height to 265 plus N row heights. With one block the designer row is
	''' enough, and the method returns before resizing.
	''' </summary>
	Private Sub Actualise_Control_BiExp()
		Dim I_time As Integer
		
		' The blocks are rebuilt, so the reset buffers are taken again at the next refresh.
		Flag_Reset_Initialized = False
		With VAR_BiExp_Multi(Indice)
			
            .Nb_Steps = GEN_Info.BlocTimes_Nb - 1
			
            ' With fewer than one block only the message is shown, and FrameParam_Nb keeps its old
            ' value.
            If .Nb_Steps < 1 Then
                MsgBox("Please enter at least 1 block time, or use the bi-exponential fit.")
                Exit Sub
            End If

        End With

        FrameParam_Nb = VAR_BiExp_Multi(Indice).Nb_Steps


        If FrameParam_Nb - 1 < 1 Then Exit Sub
        ReDim Preserve BiExpMultiParam(FrameParam_Nb - 1)

        If FrameParam_Nb - 1 < 1 Then Exit Sub
		For I_time = 1 To FrameParam_Nb - 1
			
			BiExpMultiParam(I_time) = New ControlBiExpMulti
            AddHandler BiExpMultiParam(I_time).AllClick, AddressOf BiExpMultiParam_AllClick
            AddHandler BiExpMultiParam(I_time).AlphaClick, AddressOf BiExpMultiParam_AlphaClick
            AddHandler BiExpMultiParam(I_time).Tau1Click, AddressOf BiExpMultiParam_tau1Click
            AddHandler BiExpMultiParam(I_time).Tau2Click, AddressOf BiExpMultiParam_Tau2Click
            AddHandler BiExpMultiParam(I_time).Validating, AddressOf BiExpMultiParam_Validating
            AddHandler BiExpMultiParam(I_time).YinfClick, AddressOf BiExpMultiParam_yinFClick
            AddHandler BiExpMultiParam(I_time).YoClick, AddressOf BiExpMultiParam_YoClick
            Me.Controls.Add(BiExpMultiParam(I_time))
			BiExpMultiParam(I_time).Visible = True
			BiExpMultiParam(I_time).Top = BiExpMultiParam(I_time - 1).Top + BiExpMultiParam(I_time - 1).Height
			BiExpMultiParam(I_time).Left = 8
		Next I_time
		
        Me.Height = 265 + FrameParam_Nb * BiExpMultiParam(1).Height
    End Sub
	
	''' <summary>
	''' Starts every column state at True and combines each row's flag into it: with Option Strict
	''' Off, a Boolean times CBool(flag) is nonzero only when both are True, and storing the product
	''' gives a Boolean again. Each row's All box gets the product of its five flags, which is
	''' nonzero only when every flag is set.
	''' </summary>
	Private Sub Validate_Check_Boxes()
		Dim I_time As Integer
		
		All_Fit = True
		AllYo_Fit = True
		AllyinF_Fit = True
		AllAlpha_Fit = True
		Alltau1_Fit = True
		AllTau2_Fit = True
		
        With VAR_BiExp_Multi(Indice)
            For I_time = 1 To .Nb_Steps
                With BiExpMultiParam(I_time - 1)
                    .FitAll = (.FitYo * .FitYinf * .FitAlpha * .FitTau1 * .FitTau2)
                    AllYo_Fit = AllYo_Fit * CBool(.FitYo)
                    AllyinF_Fit = AllyinF_Fit * CBool(.FitYinf)
                    AllAlpha_Fit = AllAlpha_Fit * CBool(.FitAlpha)
                    Alltau1_Fit = Alltau1_Fit * CBool(.FitTau1)
                    AllTau2_Fit = AllTau2_Fit * CBool(.FitTau2)
                End With
            Next I_time

        End With

        All_Fit = AllYo_Fit * AllyinF_Fit * AllAlpha_Fit * Alltau1_Fit * AllTau2_Fit

    End Sub
	
    ''' <summary>
    ''' Returns the position of sender in tab, compared by reference, or 1 when sender is not in
    ''' tab.
    ''' </summary>
    Public Function findIndexOfCOntrolBiExpMulti(ByVal sender As Object, ByVal tab() As ControlBiExpMulti) As Integer
        Dim I_tab As Integer
        For I_tab = 0 To tab.Length - 1
            If sender Is tab(I_tab) Then Return I_tab
        Next I_tab
        Return 1
    End Function
	
End Class
