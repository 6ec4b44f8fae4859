' Keeps the optimisation objective window in step with the TPF_Optim, TPF_Simul and Simul_Output
' settings, in both directions. Actualise_Frames writes the stored fit flags, weights, error
' values and their display formats into the controls. When fitting is not on all blocks, it also
' builds the per-block check boxes through Actualise_FrameFitOnBT. Validate_Renamed, raised by the
' weight boxes' Validating events, reads every control back and saves the error formats with
' Actualise_Format, then calls Actualise_Frames so the screen shows what was stored.
' Navigation.Flag_ActualiseFrames stays set while the controls are being refilled, so the
' Validating handlers return at once during that refill.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmTPF_Optim_Objective
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Selects the whole text of the box taking focus, so typing replaces the old value. The box is
	''' taken from ActiveControl rather than eventSender and is then assigned back as the active
	''' control.
	''' </summary>
	Private Sub txtWeight_NonRefSaturationProfils_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWeight_NonRefSaturationProfils.Enter
		Dim txt As System.Windows.Forms.Control = ActiveControl
		GEN_Fonctions.SelectAllText(txt)
        ActiveControl = txt
	End Sub

    ''' <summary>
    ''' Leaving any one weight box stores every field of the form, not just this weight, unless
    ''' Actualise_Frames is refilling the controls.
    ''' </summary>
    Private Sub txtWeight_nonrefsaturationprofils_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtWeight_NonRefSaturationProfils.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Validate_Renamed()
    End Sub
	
	Private Sub txtWeight_RefPressureProfils_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWeight_RefPressureProfils.Enter
		Dim txt As System.Windows.Forms.Control = ActiveControl
		GEN_Fonctions.SelectAllText(txt)
        ActiveControl = txt
	End Sub
	
    Private Sub txtWeight_refpressureprofils_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtWeight_RefPressureProfils.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Validate_Renamed()
    End Sub
	
	Private Sub txtWeight_RefSaturationProfils_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWeight_RefSaturationProfils.Enter
		Dim txt As System.Windows.Forms.Control = ActiveControl
		GEN_Fonctions.SelectAllText(txt)
        ActiveControl = txt
	End Sub
    Private Sub txtWeight_refsaturationprofils_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtWeight_RefSaturationProfils.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Validate_Renamed()
    End Sub

	''' <summary>
	''' Copies each error box's display format, which Actualise_Frames keeps in
	''' AccessibleDescription, back into the *_F fields of TPF_Optim. Validate_Renamed calls this
	''' before Actualise_Frames so the next refill reuses these formats.
	''' </summary>
	Public Sub Actualise_Format()
		With TPF_Optim
            Dim i As Short
			' Runs from 0 through Optim_Data_Dim inclusive, one pass per box of the txtError_Data
			' array.
			For i = 0 To TPF_Simul.Optim_Data_Dim
				.Error_Data_F(i) = txtError_Data(i).AccessibleDescription
			Next 
			.Error_RefSaturationProfils_F = txtError_RefSaturationProfils.AccessibleDescription
			.Error_NonRefSaturationProfils_F = txtError_NonRefSaturationProfils.AccessibleDescription
			.Error_RefPressureProfils_F = txtError_RefPressureProfils.AccessibleDescription
			.Error_NonRefPressureProfils_F = txtError_NonRefPressureProfils.AccessibleDescription
			.Error_Total_F = txtError_Total.AccessibleDescription
		End With
 
	End Sub
	
	''' <summary>
	''' Shows one check box per block time, but only when there are at least two blocks. Box 0 comes
	''' from the designer; boxes 1 and up are created here the first time after the block count
	''' changes.
	''' </summary>
	Private Sub Actualise_FrameFitOnBT()
        Dim i As Integer
		Dim new_BT As Boolean
        ' Needs at least one block; with none the frame is left untouched.
        If TPF_flow.BlocTime_Nb < 1 Then
            MsgBox("Please enter at least 1 block time")
            Exit Sub
        End If

        ' FrameBlocTimeParam_Nb holds the block count the boxes were last built for, so the boxes
        ' are rebuilt only when that count has changed.
        If Not (FrameBlocTimeParam_Nb = TPF_flow.BlocTime_Nb) Then

            ' Only boxes 1 and up are disposed, because box 0 is the designer's and is reused.
            ' Boxes that were never built are skipped.
            If ((FrameBlocTimeParam_Nb - 1) >= 1) Then
                For i = 1 To FrameBlocTimeParam_Nb - 1
                    If i <= UBound(CheckFitOnBT) AndAlso CheckFitOnBT(i) IsNot Nothing Then CheckFitOnBT(i).Dispose()
                Next
                ReDim Preserve CheckFitOnBT(TPF_flow.BlocTime_Nb - 1)
                Me.Width = 415 : Me.Height = 485 : FrameFitOnBT.Visible = False
            End If
            FrameBlocTimeParam_Nb = TPF_flow.BlocTime_Nb
            ' Optim_On_BT is used from index 1 to the block count, and index 0 is not read here.
            ' Preserve keeps the existing flags, and any added entries start as False.
            ReDim Preserve TPF_Optim.Optim_On_BT(FrameBlocTimeParam_Nb)
            new_BT = True
        End If

        ' With a single block the frame stays hidden, and Validate_Renamed then marks that block
        ' as fitted.
        If (FrameBlocTimeParam_Nb - 1) >= 1 Then
            ReDim Preserve CheckFitOnBT(TPF_flow.BlocTime_Nb - 1)
            FrameFitOnBT.Visible = True
            ' A VB True is -1, so negating it gives 1 (Checked); False gives 0 (Unchecked).
            CheckFitOnBT(0).CheckState = -CInt(TPF_Optim.Optim_On_BT(1))
            CheckFitOnBT(0).Text = "Block " & 1
            CheckFitOnBT(0).BackColor = Color_Optim

            Dim fit As System.Windows.Forms.CheckBox
            ' Box i stands for block i+1 and its flag Optim_On_BT(i+1).
            For i = 1 To FrameBlocTimeParam_Nb - 1
                If new_BT Then
                    fit = New System.Windows.Forms.CheckBox
                    fit.Width = 65
                    fit.Height = 17
                    fit.AutoSize = True
                    FrameFitOnBT.Controls.Add(fit)
                    CheckFitOnBT(i) = fit
                    fit = Nothing
                    CheckFitOnBT(i).Visible = True
                    ' Each new box is stacked directly under the previous one and lined up on box
                    ' 0's left edge.
                    CheckFitOnBT(i).Top = CheckFitOnBT(i - 1).Top + CheckFitOnBT(i - 1).Height
                    CheckFitOnBT(i).Left = CheckFitOnBT(0).Left
                    CheckFitOnBT(i).Text = "Block " & i + 1
                    CheckFitOnBT(i).BackColor = Color_Optim
                    CheckFitOnBT(i).Name = "_CheckFitOnBT_" & i.ToString()
                    AddHandler CheckFitOnBT(i).CheckStateChanged, AddressOf Me.CheckFitOnBT_CheckStateChanged
                End If
                CheckFitOnBT(i).CheckState = -CInt(TPF_Optim.Optim_On_BT(i + 1))
            Next

            ' For example, with 4 blocks and boxes 17 high the frame is 68 + 36.67, which is
            ' stored as a whole height of 105. The form is then grown to at least that height.
            FrameFitOnBT.Height = FrameBlocTimeParam_Nb * CheckFitOnBT(1).Height + 36.666666666666664
            If Me.Height < FrameFitOnBT.Height Then Me.Height = FrameFitOnBT.Height
            Me.Width = 513
        End If

	End Sub

	''' <summary>
	''' Fills every control from the stored settings. The flag set here and cleared at the end stops
	''' the Validating handlers from storing values while the boxes change.
	''' </summary>
	Public Sub Actualise_Frames()
        Navigation.Flag_ActualiseFrames = True
        Dim i As Short
        Dim Text As String
        Dim Flag_FitPts As Boolean

		With TPF_Optim
            For i = 0 To TPF_Simul.Optim_Data_Dim
                checkData(i).CheckState = -CShort(.Fit_Data(i))
                ' Series 0 to 6 are numbered 1 to 7, and numbers 8 to 11 belong to the four
                ' profile boxes below. Series 7 and up therefore jump to 12, so i = 7 is shown as
                ' " 12" (Str adds a leading space for positive numbers).
                If i < 7 Then
                    Text = Str(i + 1) + " - " + VAR_InfoGraph_XY(.Indice_Data(i)).Title
                Else
                    Text = Str(i + 5) + " - " + VAR_InfoGraph_XY(.Indice_Data(i)).Title
                End If
                ' Cuts the title at the first " - SampleName", so a title ending in the sample
                ' name loses it. An empty sample name is skipped because it would match every " -
                ' ".
                If InStr(Text, " - " & GEN_Info.SampleName, CompareMethod.Text) > 0 And Not GEN_Info.SampleName = "" Then
                    Text = VB.Left(Text, InStr(Text, " - " & GEN_Info.SampleName, CompareMethod.Text) - 1)
                End If
                checkData(i).Text = Text
                checkData_Points(i).CheckState = -CShort(.FitPts_Data(i))
                txtWeight_Data(i).Text = Format(.Weight_Data(i), "0.00E+00")
                ' An empty format is replaced with the scientific default and saved, so Format
                ' always gets a pattern.
                If .Error_Data_F(i) = "" Then .Error_Data_F(i) = "0.00E+00"
                txtError_Data(i).Text = Format(.Error_Data_SI(i), .Error_Data_F(i))
                txtError_Data(i).AccessibleDescription = .Error_Data_F(i)
            Next

            checkRefSaturationProfils.CheckState = -CInt(.Fit_RefSaturationProfils)
            checkNonRefSaturationProfils.CheckState = -CInt(.Fit_NonRefSaturationProfils)
			checkRefPressureProfils.CheckState = -CInt(.Fit_RefPressureProfils)
			checkNonRefPressureProfils.CheckState = -CInt(.Fit_NonRefPressureProfils)
			' Profiles are always fitted on points, whatever their stored flags say.
			checkRefSaturationProfils_Points.CheckState = System.Windows.Forms.CheckState.Checked
			checkNonRefSaturationProfils_Points.CheckState = System.Windows.Forms.CheckState.Checked
			checkRefPressureProfils_Points.CheckState = System.Windows.Forms.CheckState.Checked
            checkNonRefPressureProfils_Points.CheckState = System.Windows.Forms.CheckState.Checked
            checkRefSaturationProfils.Text = "8 - " & RefFluid.Name & " saturation profiles "
            checkNonRefSaturationProfils.Text = "9 - " & NonRefFluid.Name & " saturation profiles "
            checkRefPressureProfils.Text = "10 - " & RefFluid.Name & " pressure profiles "
            checkNonRefPressureProfils.Text = "11 - " & NonRefFluid.Name & " pressure profiles "
			txtWeight_RefSaturationProfils.Text = Format(.Weight_RefSaturationProfils, "0.000")
			txtWeight_NonRefSaturationProfils.Text = Format(.Weight_NonRefSaturationProfils, "0.000")
			txtWeight_RefPressureProfils.Text = Format(.Weight_RefPressureProfils, "0.000")
			txtWeight_NonRefPressureProfils.Text = Format(.Weight_NonRefPressureProfils, "0.000")
			If .Error_RefSaturationProfils_F = "" Then .Error_RefSaturationProfils_F = "0.00E+00"
			If .Error_NonRefSaturationProfils_F = "" Then .Error_NonRefSaturationProfils_F = "0.00E+00"
			If .Error_RefPressureProfils_F = "" Then .Error_RefPressureProfils_F = "0.00E+00"
			If .Error_NonRefPressureProfils_F = "" Then .Error_NonRefPressureProfils_F = "0.00E+00"
            txtError_RefSaturationProfils.Text = Format(.Error_RefSaturationProfils_SI, .Error_RefSaturationProfils_F)
            txtError_RefSaturationProfils.AccessibleDescription = .Error_RefSaturationProfils_F
            txtError_NonRefSaturationProfils.Text = Format(.Error_NonRefSaturationProfils_SI, .Error_NonRefSaturationProfils_F)
            txtError_NonRefSaturationProfils.AccessibleDescription = .Error_NonRefSaturationProfils_F
            txtError_RefPressureProfils.Text = Format(.Error_RefPressureProfils_SI, .Error_RefPressureProfils_F)
            txtError_RefPressureProfils.AccessibleDescription = .Error_RefPressureProfils_F
            txtError_NonRefPressureProfils.Text = Format(.Error_NonRefPressureProfils_SI, .Error_NonRefPressureProfils_F)
            txtError_NonRefPressureProfils.AccessibleDescription = .Error_NonRefPressureProfils_F
            txtError_Total.Text = Format(.Error_Total_SI, .Error_Total_F)
            txtError_Total.AccessibleDescription = .Error_Total_F
        End With

		' Abs(CInt(True)) is 1, so a visible graph 55 makes the box Checked.
		CheckFittingTimes.CheckState = System.Math.Abs(CInt(VAR_DisplayGraph_XY(55).Visible))
		txtTemps_NbparBT.Text = Format(TPF_Simul.Temps_NbparBT, "0")

		Flag_FitPts = False

        ' Flag_FitPts takes the point flag of the first fitted series that is not fitted on points, or else
        ' of the last fitted series. The time count stays enabled if any fitted series is not
        ' point-fitted, or if no series is fitted.
        For i = 0 To TPF_Simul.Optim_Data_Dim
            If (TPF_Optim.Fit_Data(i) = True) Then
                Flag_FitPts = TPF_Optim.FitPts_Data(i)
                If Flag_FitPts = False Then Exit For
            End If
        Next
        ' Flag_FitPts takes the point flag of the first fitted series that is not fitted on
        ' points, or else that of the last fitted series. The time count per block therefore stays
        ' enabled if any fitted series is not point-fitted, or if no series is fitted.
        LabelNbPoints.Enabled = Not (Flag_FitPts)
        txtTemps_NbparBT.Enabled = LabelNbPoints.Enabled

		With Simul_Output
			checkLogScale.CheckState = -CInt(.LogScale)
			' A stored base at or below 1.0001 is shown, and kept, as 2.
			If .Base < 1.0001 Then 
				.Base = 2
			End If
			txtBase.Text = Format(.Base, "0.00##############")
			ChecklogScale_reverse.CheckState = -CInt(.Logscale_Reverse)
		End With
		
		With TPF_Optim
			CheckFitOnAllBT.CheckState = -CInt(.Optim_On_All_BT)
			If .Optim_On_All_BT = False Then
				Call Actualise_FrameFitOnBT()
			Else
				Me.Width = 421
                FrameFitOnBT.Visible = False
			End If
		End With
        Navigation.Flag_ActualiseFrames = False
	End Sub

	''' <summary>
	''' Stores every control into the settings and marks the data as modified. It then refreshes the
	''' form, recalculates the fitting times and redraws the dependent graph and simulation window.
	''' </summary>
	Public Sub Validate_Renamed()
        Dim succes As Boolean
        Dim i As Integer
        Dim resultat_modif As Boolean = False

        ' When a box does not parse, the conversion error skips that one assignment, so the field
        ' keeps its old value. The later Actualise_Frames then writes that old value back into the
        ' box.
        On Error Resume Next
        Navigation.Modif = True
		With TPF_Optim
			For i = 0 To TPF_Simul.Optim_Data_Dim
                .Weight_Data(i) = CDbl(txtWeight_Data(i).Text)
            Next
            .Weight_RefSaturationProfils = CDbl(txtWeight_RefSaturationProfils.Text)
            .Weight_NonRefSaturationProfils = CDbl(txtWeight_NonRefSaturationProfils.Text)
            .Weight_RefPressureProfils = CDbl(txtWeight_RefPressureProfils.Text)
            .Weight_NonRefPressureProfils = CDbl(txtWeight_NonRefPressureProfils.Text)
			TPF_Simul.Temps_NbparBT = CInt(txtTemps_NbparBT.Text)
			With Simul_Output
				.LogScale = Not (checkLogScale.CheckState = 0)
				If CDbl(txtBase.Text) > 1.0001 Then 
					.Base = CDbl(txtBase.Text)
				Else
					MsgBox("error: the base for log scale must be >1, (default 10)")
					.Base = 10
				End If
				.Logscale_Reverse = Not (ChecklogScale_reverse.CheckState = 0)
			End With
			
			'   'Fit on All BT
			.Optim_On_All_BT = Not (CheckFitOnAllBT.CheckState = 0)
			' Fitting on all blocks rebuilds the flag array with every block from 1 to the block
			' count set to True.
			If .Optim_On_All_BT = True Then
				ReDim .Optim_On_BT(TPF_flow.BlocTime_Nb)
				For i = 1 To TPF_flow.BlocTime_Nb
					.Optim_On_BT(i) = True
				Next 
			Else
				' The frame is visible only with two or more blocks, so the flags are read from
				' the check boxes.
				If FrameFitOnBT.Visible = True Then
					ReDim Preserve .Optim_On_BT(TPF_flow.BlocTime_Nb)
					Call Validate_FrameFitOnBT()
				Else
					If FrameFitOnBT.Visible = False Then
						' A hidden frame means one block, or none, so every block is marked as
						' fitted.
						ReDim .Optim_On_BT(TPF_flow.BlocTime_Nb)
						For i = 1 To TPF_flow.BlocTime_Nb
							.Optim_On_BT(i) = True
						Next 
					End If
				End If
				
			End If
		End With
		' Formats are saved before the refill, which would otherwise rewrite AccessibleDescription
		' from the old *_F values.
		Call Actualise_Format()
		Call Actualise_Frames()
		Call Optim_CalculTemps_Fit(succes)
        ' Graph 55 displays the fitting times, so it is redrawn here when visible, after they have
        ' been recalculated.
        If VAR_DisplayGraph_XY(55).Visible = True Then
            Indice = 55
            TPF_Lance_Graph_XY()
        End If
        If Navigation.Feuille_Visible(FORM_TPF_SIMULATIONS) Then frmTPF_Simulation.Actualise_Frames()
		Me.Activate()
    End Sub
    ''' <summary>
    ''' Copies the per-block boxes into Optim_On_BT, with box i going to block i+1. CBool turns any
    ''' non-zero state into True, so an Indeterminate box also counts as fitted.
    ''' </summary>
    Private Sub Validate_FrameFitOnBT()
		Dim i As Integer
		If ((FrameBlocTimeParam_Nb - 1) >= 1) Then
            TPF_Optim.Optim_On_BT(1) = CBool(CheckFitOnBT(0).CheckState)
			For i = 1 To FrameBlocTimeParam_Nb - 1
                TPF_Optim.Optim_On_BT(i + 1) = CBool(CheckFitOnBT(i).CheckState)
            Next
		End If
    End Sub
End Class
