Option Compare Text
Imports QUARIDOR.TPF_Fonctions
Partial Module TPF_OpenSave


   ' Variables existantes pour l'analyse opened file


#Region "SAVE OPTION SELECTED"

   '===============================================================================================================
   Private Sub TPFSaveAscii_PcCentri(ByRef LocalAscii As GEN_Definitions.Ascii_Param)
      '===============================================================================================================
      Dim LocalGraph(1) As GEN_Definitions.Ascii_Param

      ' Indice is assigned before the edit-point call because that call receives no index, while
      ' the data calls that follow read graph Indice.
      Indice = 29
      ' Edited points are recalculated only when the graph holds at least two points.
      If VAR_DataPoints(Indice).NbPoints > 1 Then GEN_Calcul_GraphData_EditPoints()
      TPF_Calcul_GraphData_PcCentri()              ' Calculate the centrifuge Pc

      With LocalGraph(0)
         ReDim .ligne(1)
         GEN_Data_To_AsciiVar(Indice, .AsciiNbRows, .AsciiNbCols, .ligne, "data" & vbTab & "edit" & vbTab, VAR_GraphData(Indice))
         .ligne(0) = Replace(.ligne(0), VAR_InfoGraph_XY(Indice).Title, "CENTRI Pc(<S>)", , , CompareMethod.Text)
      End With

      Indice = 30
      If VAR_DataPoints(Indice).NbPoints > 1 Then GEN_Calcul_GraphData_EditPoints()
      With LocalGraph(1)
         ReDim .ligne(1)
         GEN_Data_To_AsciiVar(Indice, .AsciiNbRows, .AsciiNbCols, .ligne, "data" & vbTab & "edit" & vbTab, VAR_GraphData(Indice))
         .ligne(0) = Replace(.ligne(0), VAR_InfoGraph_XY(Indice).Title, "CENTRI speed(<S>)", , , CompareMethod.Text)
      End With

      ' Each block is built in slot 1 and passed with slot 0 to GEN_Contat_Ascii_Param. A clone of
      ' slot 1 then replaces slot 0, which is what the next block is joined to. Skipping the clone
      ' would join the next block to a stale slot 0.
      GEN_Contat_Ascii_Param(LocalGraph)          ' Threshold  Points    
      LocalGraph(0) = LocalGraph(1).Clone()

      Indice = 29                   ' Cleanning  

      ' An empty method is written back into the shared defaults as "HB", so the setting stays
      ' changed after the save.
      If TPF_Defaut.PcCentri.Calcul_Type = "" Then TPF_Defaut.PcCentri.Calcul_Type = "HB"
      ' The comparison ignores case. A method name not listed here adds no fit block, and the
      ' analytical block is then joined straight after the speed block.
      Select Case TPF_Defaut.PcCentri.Calcul_Type
         Case "Pc(<S>) from Pc(S)"

            With LocalGraph(1)
               ReDim .ligne(1)
               GEN_Data_To_AsciiVar(Indice, .AsciiNbRows, .AsciiNbCols, .ligne, "BackUp" & vbTab & "optimized" & vbTab, VAR_GraphData(Indice))
               .ligne(0) = Replace(.ligne(0), VAR_InfoGraph_XY(Indice).Title, "Pc(<S>) from Pc(S)", , , CompareMethod.Text)
               ' These replacements ignore case, so "Simulation BackUp" also matches other
               ' capitalisations.
               .ligne(1) = Replace(.ligne(1), "Simulation BackUp", "fit of Pc(S)", , , CompareMethod.Text)
               .ligne(1) = Replace(.ligne(1), "optimized", "recalculated Pc(<S>)", , , CompareMethod.Text)
            End With

            GEN_Contat_Ascii_Param(LocalGraph)          ' Threshold  Points    
            LocalGraph(0) = LocalGraph(1).Clone()

         Case "HB"
            With LocalGraph(1)
               ReDim .ligne(1)
               ' The Hassler Brunner block takes its values from VAR_GraphData_Ref, unlike the
               ' other methods.
               GEN_Data_To_AsciiVar(Indice, .AsciiNbRows, .AsciiNbCols, .ligne, "simulation" & vbTab & "optimized" & vbTab, VAR_GraphData_Ref(Indice))
               .ligne(0) = Replace(.ligne(0), VAR_InfoGraph_XY(Indice).Title, UCase("Hassler Brunner"), , , CompareMethod.Text)
               .ligne(1) = Replace(.ligne(1), "simulation", "Pc(S) HB", , , CompareMethod.Text)
               .ligne(1) = Replace(.ligne(1), "optimized", "Pc(<S>) HB", , , CompareMethod.Text)
            End With

            GEN_Contat_Ascii_Param(LocalGraph)          ' Threshold  Points    
            LocalGraph(0) = LocalGraph(1).Clone()

         Case "Forbes"
            With LocalGraph(1)
               ReDim .ligne(1)
               ' The Forbes block reads VAR_GraphData_NonRef, while the spline block and the block
               ' for the method "Pc(<S>) from Pc(S)" both read VAR_GraphData.
               GEN_Data_To_AsciiVar(Indice, .AsciiNbRows, .AsciiNbCols, .ligne, "simulation" & vbTab & "optimized" & vbTab, VAR_GraphData_NonRef(Indice))
               .ligne(0) = Replace(.ligne(0), VAR_InfoGraph_XY(Indice).Title, UCase("Forbes continuous"), , , CompareMethod.Text)
               .ligne(1) = Replace(.ligne(1), "simulation", "Pc(S) Forbes continuous", , , CompareMethod.Text)
               .ligne(1) = Replace(.ligne(1), "optimized", "Pc(<S>) Forbes continuous", , , CompareMethod.Text)
            End With

            GEN_Contat_Ascii_Param(LocalGraph)          ' Threshold  Points    
            LocalGraph(0) = LocalGraph(1).Clone()

         Case "splines"
            With LocalGraph(1)
               ReDim .ligne(1)
               GEN_Data_To_AsciiVar(Indice, .AsciiNbRows, .AsciiNbCols, .ligne, "simulation" & vbTab & "optimized" & vbTab, VAR_GraphData(Indice))
               .ligne(0) = Replace(.ligne(0), VAR_InfoGraph_XY(Indice).Title, UCase("Forbes + splines"), , , CompareMethod.Text)
               .ligne(1) = Replace(.ligne(1), "simulation", "Pc(S) Forbes + splines", , , CompareMethod.Text)
               .ligne(1) = Replace(.ligne(1), "optimized", "Pc(<S>) Forbes + splines", , , CompareMethod.Text)
            End With

            GEN_Contat_Ascii_Param(LocalGraph)          ' Threshold  Points    
            LocalGraph(0) = LocalGraph(1).Clone()

      End Select

      Indice = 29
      ' The analytical block is always joined last, whichever method block came before it.
      With LocalGraph(1)                               ' ANALYTICAL
         ReDim .ligne(1)
         GEN_Data_To_AsciiVar(Indice, .AsciiNbRows, .AsciiNbCols, .ligne, "analytical" & vbTab, VAR_GraphData(Indice))
         .ligne(0) = Replace(.ligne(0), VAR_InfoGraph_XY(Indice).Title, "CENTRI Pc(<S>)", , , CompareMethod.Text)
      End With
      GEN_Contat_Ascii_Param(LocalGraph)          ' Threshold  Points    
      LocalGraph(0) = LocalGraph(1).Clone()

      ' Slot 0 holds the final joined table, and a clone of it is returned through LocalAscii.
      LocalAscii = LocalGraph(0).Clone()

   End Sub


   '===============================================================================================================
   Private Sub TPFSaveAscii_PcLogBeta(ByRef balise() As String, ByRef Info As GEN_Definitions.InfoProperties, ByRef LogBeta As GEN_Definitions.LogBetaFit_Def)
      '===============================================================================================================
      ReDim Preserve balise(6)

      ' The seven slots hold the header, the fit type, the saturation minimum and maximum, then up
      ' to three fit parameters.
      I = 0                       ' Now Excel info 
      balise(I) = "Pc ANALYTICAL"

      I = I + 1
      balise(I) = "analytical type:" & vbTab & Info.Analytical_Type

      Dim localvalue, localfactor As Double

      ' The placeholder unit "0.00" is replaced by "frac." in the shared defaults before the
      ' factor is looked up.
      If TPF_Defaut.CapPressure.Sat_U = "0.00" Then TPF_Defaut.CapPressure.Sat_U = "frac."
      localfactor = GEN_Units.Factor_Unit("saturation", TPF_Defaut.CapPressure.Sat_U)
      ' A factor below 1.0E-30 is treated as 1, so a unit lookup that returns zero cannot blow up
      ' the division.
      If localfactor < 1.0E-30 Then localfactor = 1
      ' The SI value is divided by the unit factor; with a factor of 0.01, an SI value of 0.25 is
      ' written as 25.
      localvalue = Info.LowerX_Values_SI / localfactor 'Sat min 

      I = I + 1
      balise(I) = "Sat min:" & vbTab & Format(localvalue, Info.LowerX_Value_F) & vbTab & TPF_Defaut.CapPressure.Sat_U

      localvalue = Info.LargerX_Values_SI / localfactor   ' Sat max 

      I = I + 1
      balise(I) = "Sat max:" & vbTab & Format(localvalue, Info.LargerX_Value_F) & vbTab & TPF_Defaut.CapPressure.Sat_U

      ' For any other fit type, slots 4 to 6 keep whatever values they held before.
      If Info.Analytical_Type <> "log(X^beta)" Then Exit Sub
      ' The threshold mode is added to the fit-type line with no separator.
      balise(1) = balise(1) & LogBeta.Threshold

      localfactor = GEN_Units.Factor_Unit("pressure", TPF_Defaut.CapPressure.LogBeta_Pressure_U)
      If localfactor < 1.0E-30 Then localfactor = 1

      ' A threshold name not listed here writes no parameter lines.
      Select Case LogBeta.Threshold

         Case "threshold_Smax"
            localvalue = LogBeta.PoSmax_SI / localfactor
            I = I + 1
            balise(I) = "Po:" & vbTab & Format(localvalue, TPF_Defaut.CapPressure.LogBeta_Po_F) & vbTab & TPF_Defaut.CapPressure.LogBeta_Pressure_U

            localvalue = LogBeta.Pt_SI / localfactor
            I = I + 1
            balise(I) = "Pt:" & vbTab & Format(localvalue, TPF_Defaut.CapPressure.LogBeta_Pt_F) & vbTab & TPF_Defaut.CapPressure.LogBeta_Pressure_U

         Case "threshold_Smin"
            localvalue = LogBeta.PoSmin_SI / localfactor
            I = I + 1
            balise(I) = "Po:" & vbTab & Format(localvalue, TPF_Defaut.CapPressure.LogBeta_Po_F) & vbTab & TPF_Defaut.CapPressure.LogBeta_Pressure_U

            localvalue = LogBeta.Pt_SI / localfactor
            I = I + 1
            balise(I) = "Pt:" & vbTab & Format(localvalue, TPF_Defaut.CapPressure.LogBeta_Pt_F) & vbTab & TPF_Defaut.CapPressure.LogBeta_Pressure_U

            I = I + 1

         Case "nothreshold", ""

            localvalue = LogBeta.Po_SI / localfactor
            I = I + 1
            balise(I) = "Po:" & vbTab & Format(localvalue, TPF_Defaut.CapPressure.LogBeta_Po_F) & vbTab & TPF_Defaut.CapPressure.LogBeta_Pressure_U

            ' Beta and So are written with the default number conversion rather than a stored
            ' format string.
            localvalue = LogBeta.beta_SI
            I = I + 1
            balise(I) = "Beta:" & vbTab & localvalue & vbTab & "frac."

            ' So is read from the capillary pressure defaults, not from the fit structure.
            localvalue = TPF_Defaut.CapPressure.LogBeta_So_SI
            I = I + 1
            balise(I) = "So:" & vbTab & localvalue & vbTab & "frac." ' Saturation a pression infinie   

      End Select

   End Sub


   '===============================================================================================================
   Private Sub TPFSaveAscii_Sample(ByRef balise() As String)
      '===============================================================================================================
      On Error Resume Next
      Dim localvalue, localfactor As Double

      ' Lines are added only for the "composite" and "profiles" heterogeneity settings; any other
      ' setting leaves balise untouched.
      Select Case GEN_Defaut.Sample.Heterogeneity

         Case "composite", "profiles"
            With TPF_Defaut.TPF_flow

               ' The routine appends after the current upper bound, so it extends the lines
               ' already placed in balise.
               I = UBound(balise)

               ' The product is positive only when both values are non-zero and have the same
               ' sign; for example, 0.2 times 1e-13 passes, but a zero porosity adds neither line.
               If .Pc_Perm_SI * .Pc_Phi_SI > 0 Then     ' Resume file 
                  I = I + 1
                  ' The array grows by one element for each line written.
                  ReDim Preserve balise(I)
                  localvalue = .Pc_Phi_SI
                  localfactor = GEN_Units.Factor_Unit("porosity", .Pc_Phi_U)
                  balise(I) = "porosity (Pc):" & vbTab & Format((localvalue / localfactor), .Pc_Phi_F) & vbTab & .Pc_Phi_U

                  I = I + 1
                  ReDim Preserve balise(I)
                  localvalue = .Pc_Perm_SI
                  localfactor = GEN_Units.Factor_Unit("permeability", .Pc_Perm_U)
                  balise(I) = "permeability (Pc):" & vbTab & Format((localvalue / localfactor), .Pc_Perm_F) & vbTab & .Pc_Perm_U

               End If
            End With

         Case Else
            Exit Sub

      End Select

   End Sub


   '===============================================================================================================
   Private Sub TPFSaveAscii_Simulation(ByRef balise() As String)
      '===============================================================================================================
      Dim localvalue, localfactor As Double

      ' Six fresh slots replace the previous content and are filled exactly: the header, two
      ' saturations, the solver, the accuracy and the grid count.
      ReDim balise(5)
      I = 0
      balise(I) = "SIMULATION"

      With TPF_Defaut.TPF_flow

         ' The placeholder "0.00" is replaced by "frac." and written back into the shared
         ' settings.
         If .SatInit_Unit = "0.00" Then .SatInit_Unit = "frac."
         localfactor = GEN_Units.Factor_Unit("saturation", .SatInit_Unit)
         If localfactor < 1.0E-30 Then localfactor = 1

      End With

      ' The factor taken from the TPF_flow saturation unit is applied to the TwoPhaseFlow
      ' saturation range.
      With TPF_Defaut.TwoPhaseFlow                                    ' SatRange Reactualisation

         I = I + 1
         localvalue = .SatMin_SI / localfactor                           ' Sat min
         balise(I) = "Sat min:" & vbTab & Format(localvalue, .SatMin_F) & vbTab & TPF_Defaut.TPF_flow.SatInit_Unit

         I = I + 1
         localvalue = .SatMax_SI / localfactor                           ' Sat max
         balise(I) = "Sat max:" & vbTab & Format(localvalue, .SatMax_F) & vbTab & TPF_Defaut.TPF_flow.SatInit_Unit

      End With

      With TPF_Defaut.TPF_Numerical                      ' Numerical information

         I = I + 1
         balise(I) = "solveur:" & vbTab
         ' An unlisted solver code leaves the line as the label followed by a tab.
         Select Case .Solver                             ' Solver information
            Case "semiimpl_incomp"
               balise(I) = balise(I) & "Semi-implicit"
            Case "fully_implicit_incomp"
               balise(I) = balise(I) & "Fully implicit incompressible"
            Case "fully_implicit"
               balise(I) = balise(I) & "Fully implicit compressible"
            Case "IMPES"
               balise(I) = balise(I) & "IMPES"
         End Select

         I = I + 1
         ' The accuracy and the grid count are written with the default conversion, without a
         ' format string or unit.
         balise(I) = "accuracy dS:" & vbTab & .delta_Sat

         I = I + 1
         balise(I) = "Nb of grid:" & vbTab & .Nb_Maille

      End With

   End Sub

   '===============================================================================================================
   Private Sub TPFSaveAscii_DeadVolume(ByRef balise() As String)
      '===============================================================================================================
      Dim localvalue, localfactor As Double
      I = 0

      ' The array is cut to a single element and then grows one line at a time, so it ends with
      ' three entries.
      ReDim Preserve balise(I)
      balise(I) = "DEAD VOLUME OUTLET"

      With TPF_Defaut.TPF_flow

         I = I + 1
         ReDim Preserve balise(I)
         ' An empty unit skips the factor lookup and writes empty value and unit fields.
         If .Outlet_DeadVolume_U = "" Then
            balise(I) = "Dead Volume:" & vbTab & vbTab
         Else
            localfactor = GEN_Units.Factor_Unit("volume", .Outlet_DeadVolume_U)
            localvalue = .Outlet_DeadVolume_SI / localfactor
            balise(I) = "Dead Volume:" & vbTab & Format(localvalue, .Outlet_DeadVolume_F) & vbTab & .Outlet_DeadVolume_U
         End If

         I = I + 1
         ReDim Preserve balise(I)

         ' An unlisted fluid value leaves the new element unassigned.
         Select Case .Outlet_InitialFluid

            Case ""
               balise(I) = "Initial Fluid:" & vbTab

            Case "ref fluid"
               balise(I) = "Initial Fluid:" & vbTab & RefFluid.Name

            Case "nonref fluid"
               balise(I) = "Initial Fluid:" & vbTab & NonRefFluid.Name

         End Select

      End With

   End Sub


#End Region

End Module
