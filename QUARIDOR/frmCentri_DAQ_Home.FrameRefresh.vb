' Refreshes the Centri DAQ home form from the stored settings in CentriDAQ_Data and DAQ. Empty
' unit strings get defaults that are written back, SI values are divided by a unit factor for
' display, and sample and graph visibility are copied into checkboxes. Run, pause and reset
' buttons and the editable frames follow the acquisition state. Navigation.Flag_ActualiseFrames is
' held True while controls are set. A second routine flags navigation and launches the XY graph.
Option Compare Text
Imports Microsoft.VisualBasic.PowerPacks


Partial Friend Class frmCentri_DAQ_Home
  Inherits System.Windows.Forms.Form

  Sub Actualise_Frames()

    Dim Coef As Double

    ' Any failing step is skipped and the refresh goes on. If cboX_U has no items, .X_U stays
    ' empty and the flag is still lowered at the end.
    On Error Resume Next

    'Actualise la frame de Controle Centri_DAQ

    Actualise_Frame_DAQ_Loop()

    ' Raised for the whole refresh and cleared as the last step of this method.
    Navigation.Flag_ActualiseFrames = True

    With CentriDAQ_Data
      ' Defaults are written back into the data structure, not only into the combo, so later reads
      ' see the default unit.
      If .X_U = "" Then
        .X_U = cboX_U.Items(0).ToString
      End If
      cboX_U.Text = .X_U

      If .Vol_U = "" Then
        .Vol_U = "cm3"
      End If
      cboVol_U.Text = .Vol_U

      If .Sat_U = "" Then
        .Sat_U = "frac."
      End If
      cboSat_U.Text = .Sat_U

      If .Pc_U = "" Then
        .Pc_U = "mbar"
      End If
      cboPc_U.Text = .Pc_U

      ' Speed_U is only defaulted here; no combo receives it in this method.
      If .Speed_U = "" Then
        .Speed_U = "rpm"
      End If

      If DAQ.RecordTime_U = "" Then
        DAQ.RecordTime_U = "s"
      End If
      cboUnit_Duration.Text = DAQ.RecordTime_U

      For ii = 0 To 5
        ' Negating a Boolean gives 1 (Checked) for True, which is -1, and 0 (Unchecked) for False.
        ' Every CheckState line in this method uses this pattern.
        CheckSample_Active(ii).CheckState = -.Godet_Active(ii) 'Checkbox
        FrameSample(ii).Visible = .Godet_Active(ii)

        CheckDAQ_xInit_auto(ii).CheckState = -.Xinit_Auto(ii)

        ' Each text box keeps its numeric format string in AccessibleDescription, next to the
        ' value it shows.
        txtDAQ_x(ii).AccessibleDescription = .X_F(ii)
        txtDAQ_xCor(ii).AccessibleDescription = .X_Cor_F(ii)
        txtDAQ_xInit(ii).AccessibleDescription = .Xinit_F(ii)
        txtDAQ_Vol(ii).AccessibleDescription = .Vol_F(ii)
        txtDAQ_Sat(ii).AccessibleDescription = .Sat_F(ii)
        txtDAQ_Pc(ii).AccessibleDescription = .Pc_F(ii)

      Next

      txtspeed.AccessibleDescription = .Speed_F

      'Stabilisation
      Coef = GEN_Units.Factor_Unit("saturation", .Sat_U)
      ' Shown value = SI value / unit factor. If the factor for the chosen unit were 100, an SI
      ' value of 0.25 would show as 25, formatted with Stabilization_F.
      TxtStabilization.Text = Format(.Stabilization_SI / Coef, .Stabilization_F)
      TxtStabilization.AccessibleDescription = .Stabilization_F

      Coef = GEN_Units.Factor_Unit("time", .Stab_Duree_U)
      txtStab_Duree.Text = Format(.Stab_Duree_SI / Coef, .Stab_Duree_F)
      txtStab_Duree.AccessibleDescription = .Stab_Duree_F


      'Si le nb de points est 0, il faut ne pas mettre à jour Nouveau pas
      If DAQ.Display_Nb = 0 Then
        cmdNew_Step.Enabled = False
      Else
        cmdNew_Step.Enabled = True
      End If


      'File record
      If .Recording_Auto_U = "" Then
        .Recording_Auto_U = "min"
      End If
      cboUnit_Autorecord.Text = .Recording_Auto_U

      Coef = GEN_Units.Factor_Unit("time", .Recording_Auto_U)

      TxtAutoRecord.Text = Format(.Recording_Auto_SI / Coef, .Recording_Auto_F)
      TxtAutoRecord.AccessibleDescription = .Recording_Auto_F
      '(la format note l'unite de stockage dans l'AccessibleDescription

      'On va recuperer les graphes choisis
      For ii = 0 To 5
        ' Graph slots come in blocks of six per sample: 68 to 73 x, 74 to 79 volume, 80 to 85
        ' saturation, 86 to 91 Pc and 32 to 37 corrected x. Slot 67 is speed, 102 temperature and
        ' 103 the control panel.
        CheckDAQ_Graphx(ii).CheckState = -VAR_DisplayGraph_XY(68 + ii).Visible
        CheckDAQ_GraphV(ii).CheckState = -VAR_DisplayGraph_XY(74 + ii).Visible
        CheckDAQ_GraphSat(ii).CheckState = -VAR_DisplayGraph_XY(80 + ii).Visible
        CheckDAQ_GraphPc(ii).CheckState = -VAR_DisplayGraph_XY(86 + ii).Visible
        CheckDAQ_GraphxCor(ii).CheckState = -VAR_DisplayGraph_XY(32 + ii).Visible
      Next

      CheckDAQ_SpeedGraph.CheckState = -VAR_DisplayGraph_XY(67).Visible

      CheckDAQ_Graph_Temperature.CheckState = -VAR_DisplayGraph_XY(102).Visible
      CheckDAQ_ControlPanel.CheckState = -VAR_DisplayGraph_XY(103).Visible
    End With

    'TimeWindow & Period n'est pas sauvegardé dans la structure

    With DAQ


      FrameLabelInfo.Visible = (.Demo <> 0)

      ' Idle state: only start is offered. If Display_Run is False but Display_Pause is True,
      ' neither block matches and the buttons keep their previous state.
      If (.Display_Run = False And .Display_Pause = False) Then
        cmdDisplay_Run.Enabled = True
        cmdDisplay_Run.Text = "start"
        cmdDisplay_Pause.Enabled = False
        cmdDisplay_Reset.Enabled = False
        shpDisplay_Run.Visible = False
        shpDisplay_Pause.Visible = False
        shpDisplay_Reset.Visible = False

      End If
      ' Running: Run is disabled and Pause is enabled. Paused: Run becomes continue and Reset is
      ' allowed.
      If (.Display_Run = True) Then
        '(on a run)
        If (.Display_Pause = False) Then
          '(on est pas stoppé)
          cmdDisplay_Run.Text = "run"
          cmdDisplay_Run.Enabled = False
          cmdDisplay_Pause.Enabled = True
          cmdDisplay_Reset.Enabled = False
          shpDisplay_Run.Visible = True
          shpDisplay_Pause.Visible = False
          shpDisplay_Reset.Visible = False
        Else
          '(on est stoppé en mode PAUSE)
          cmdDisplay_Run.Text = "continue"
          cmdDisplay_Run.Enabled = True
          cmdDisplay_Pause.Enabled = False
          cmdDisplay_Reset.Enabled = True
          shpDisplay_Run.Visible = False
          shpDisplay_Pause.Visible = True
          shpDisplay_Reset.Visible = False
        End If
      End If

      'Pendant le RUN, on desactive des actions Stopper
      FrameDAQ_Infos.Enabled = cmdDisplay_Run.Enabled
      ' cmdDisplay_Run.Enabled is False in the running, unpaused case, so these frames lock while
      ' acquisition runs.
      FrameStabilisation.Enabled = cmdDisplay_Run.Enabled 'Stab
      FrameAcquisition_Period.Enabled = cmdDisplay_Run.Enabled 'Acquisition rate
      FrameNbPoints.Enabled = cmdDisplay_Run.Enabled
      FrameElapsed_time.Enabled = cmdDisplay_Run.Enabled
      FrameFile_recording.Enabled = cmdDisplay_Run.Enabled
      Frame_DAQ_Acquisition.Enabled = cmdDisplay_Run.Enabled

      ' This overrides the Reset state set above. For example, during a run with Display_Reset
      ' False, Reset ends up enabled.
      If .Display_Reset Then
        cmdDisplay_Reset.Enabled = False
      Else
        cmdDisplay_Reset.Text = "reset"
        cmdDisplay_Reset.Enabled = True
      End If

      If .Period_Display_U = "" Then
        .Period_Display_U = "s"
      End If
      cboUnit_Period.Text = .Period_Display_U

      Coef = GEN_Units.Factor_Unit("time", .Period_Display_U)
      txtPeriod_asked.Text = Format(.Period_Display_SI / Coef, .Period_Display_F)
      txtPeriod_asked.AccessibleDescription = .Period_Display_F

      checkTimeWindow.CheckState = -.TimeWindow

      ' The time window is converted with the display period's unit, not a unit of its own.
      Coef = GEN_Units.Factor_Unit("time", .Period_Display_U)
      txtTimeWindow.Text = Format(.TimeWindow_SI / Coef, .TimeWindow_F)
      txtTimeWindow.AccessibleDescription = .TimeWindow_F


      'Averaging
      If FrameAveraging.Visible Then

        ' An average count of 0 is stored as 1 before it is shown.
        If .DAQ_AverageNb = 0 Then .DAQ_AverageNb = 1
        txtDAQAverage.Text = Format(.DAQ_AverageNb, "0")

        CheckPeriod_Average.CheckState = -.Period_Average_On
        txtPeriod_Average.Enabled = .Period_Average_On
        cboUnit_Period_Average.Enabled = .Period_Average_On

        CheckPeriod_Avgerage_CTR.Enabled = .Period_Average_On
        CheckPeriod_Avgerage_CTR.CheckState = -.Period_CTR_DAQ

        If .Period_Average_U = "" Then
          .Period_Average_U = "s"
        End If
        cboUnit_Period_Average.Text = .Period_Average_U

        Coef = GEN_Units.Factor_Unit("time", .Period_Average_U)
        txtPeriod_Average.Text = Format(.Period_Average_SI / Coef, .Period_Average_F)
        txtPeriod_Average.AccessibleDescription = .Period_Average_F

      End If


      'Duree du test
      txtDuration.AccessibleDescription = .RecordTime_F


      'Nb de points affiche
      txtMaxPoints_Display.Text = Format(.Display_Nb_Total, .Display_Nb_Total_F)
      txtMaxPoints_Display.AccessibleDescription = .Display_Nb_Total_F
      txtPoints_Display.AccessibleDescription = .Display_Nb_F

      lblDisplay_Memory.Visible = False

    End With
    Navigation.Flag_ActualiseFrames = False

  End Sub

  ''' <summary>
  ''' Marks the form state as modified and resets the focused sheet index to 0 before launching the
  ''' XY graph.
  ''' </summary>
  Private Sub Affiche_Graph_XY()

    Navigation.Modif = True
    Navigation.Feuille_Focus = 0
    TPF_Lance_Graph_XY()

  End Sub

End Class
