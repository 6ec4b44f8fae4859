' Builds the text rows of four report sections (experiment setup, Klinkenberg correlations,
' calculation results and simulation settings) for an ASCII save. Each routine resizes the
' caller's balise array and fills it row by row with tab-separated label, value and unit columns.
' Row 0 always holds the section title, and later rows are written by advancing the shared index
' I, which each routine resets to 0 first. Every number is kept in SI and is shown by dividing it
' by the Factor_Unit factor for its display unit, then formatting it with its stored format
' string. Option Compare Text makes every string test here case-insensitive, including the Select
' Case labels.
Option Compare Text
Option Strict Off
Option Explicit On

Imports QUARIDOR.GEN_Constantes

Partial Module PERM_OpenSave


#Region "asciifile Header configuration calling methods"

   ''' <summary>
   ''' Writes the experiment section in one of two layouts. The steady-state layout fills rows 0 to
   ''' 7 and leaves early. The unsteady layout, taken for any other type, fills rows 0 to 11.
   ''' </summary>
   Private Sub PERMSaveAscii_Experiment(ByRef balise() As String)

      ' Index 11 is the last row the unsteady layout writes. The steady-state layout stops at
      ' index 7 and leaves the remaining slots unset.
      ReDim balise(11)

      Dim nb As String
      Dim z As Short
      Dim P_Str(1) As String
      Dim Val(1) As Double
      Dim n As Double
      Dim unit_p, Row_Text As String
      ' Suffixes for pressure labels, indexed 1 and 2. They stay empty outside USS, so labels then
      ' read as a bare "P".
      Dim P_Nb(2) As String

      '##### ajout le 02072018 : liens vers les numéros des pressiosn avec les bons tags
      If GEN_Info.SousCategorie = "USS" Then
         ' The leading space gives labels such as "P down" and "Vd up". Otherwise the labels are
         ' "P1" and "P2".
         If GEN_Info.Categorie = "darcypress" Then
            'core flood oil brine : down et up
            P_Nb(1) = " down" : P_Nb(2) = " up"
         Else
            'perm
            P_Nb(1) = "1" : P_Nb(2) = "2"
         End If
      End If

      I = 0
      balise(I) = "EXPERIMENT"

      With QUARIDOR.PERM_Misc.Permeability

         ' Under text comparison any capitalisation of "steadystate" is renamed. Other types are
         ' printed exactly as stored.
         Select Case .Type_Experiment
            Case "steadystate" : nb = "Steady-State"
            Case Else : nb = .Type_Experiment
         End Select

         'type d'experience
         I += 1
         balise(I) = "type:" & vbTab & nb

         ' The test uses the display label, so only the renamed steady-state type takes this
         ' layout.
         If (nb = "Steady-State") Then
            'P(inlet) -P(atm)
            Row_Text = ""
            If .Data_Pin_Measured Then
               unit_p = "pressure"
               n = Factor_Unit(unit_p, .Data_Pin_U)
               ' The offset is converted like any value: an SI offset of 5000 with a factor of
               ' 1000 prints as 5 in the display unit.
               Val(1) = .Data_Pin_Offset_SI / n
               P_Str(1) = Format(Val(1), .Data_Pin_Offset_F) & vbTab & .Data_Pin_U
               If .Data_Pin_Constant Then
                  Row_Text = "constant"
                  Val(0) = .Data_Pin_SI(1) / n
                  P_Str(0) = Format(Val(0), .Data_Pin_F) & vbTab & .Data_Pin_U
               Else
                  Row_Text = "experimental data"
                  P_Str(0) = vbTab & .Data_Pin_U
               End If
               Row_Text &= vbTab & P_Str(0) & vbTab & "offset" & vbTab & P_Str(1)

            End If
            I += 1
            ' If the pressure is not measured, Row_Text is empty and the row holds only the label and
            ' a tab.
            balise(I) = "P inlet (relative)" & vbTab & Row_Text

            'P(outlet) -P(atm)
            Row_Text = ""
            If .Data_Pout_Measured Then
               unit_p = "pressure"
               n = Factor_Unit(unit_p, .Data_Pout_U)
               Val(1) = .Data_Pout_Offset_SI / n
               P_Str(1) = Format(Val(1), .Data_Pout_Offset_F) & vbTab & .Data_Pout_U
               If .Data_Pout_Constant Then
                  Row_Text = "constant"
                  Val(0) = .Data_Pout_SI(1) / n
                  P_Str(0) = Format(Val(0), .Data_Pout_F) & vbTab & .Data_Pout_U
               Else
                  Row_Text = "experimental data"
                  P_Str(0) = vbTab & .Data_Pout_U
               End If
               Row_Text &= vbTab & P_Str(0) & vbTab & "offset" & vbTab & P_Str(1)
            End If
            I += 1
            balise(I) = "P outlet (relative)" & vbTab & Row_Text

            'P(inlet)-P(outlet)
            Row_Text = ""
            If .Data_DP_Measured Then
               unit_p = "pressure"
               n = Factor_Unit(unit_p, .Data_DP_U)
               Val(1) = .Data_DP_Offset_SI / n
               P_Str(1) = Format(Val(1), .Data_DP_Offset_F) & vbTab & .Data_DP_U
               ' The differential pressure has no constant option, so a measured one is always
               ' reported as experimental data.
               Row_Text = "experimental data"
               P_Str(0) = vbTab & .Data_DP_U
               Row_Text &= vbTab & P_Str(0) & vbTab & "offset" & vbTab & P_Str(1)
            End If
            I += 1
            balise(I) = "P inlet - P outlet (relative)" & vbTab & Row_Text

            'P atm (absolute)
            Row_Text = ""
            ' The atmospheric pressure row is written unconditionally, since it has no measured
            ' flag.
            unit_p = "pressure"
            n = Factor_Unit(unit_p, .Data_Patm_U)
            Val(1) = .Data_Patm_Offset_SI / n
            P_Str(1) = Format(Val(1), .Data_Patm_Offset_F) & vbTab & .Data_Patm_U
            If .Data_Patm_Constant Then
               Row_Text = "constant"
               Val(0) = .Data_Patm_SI(1) / n
               P_Str(0) = Format(Val(0), .Data_Patm_F) & vbTab & .Data_Patm_U
            Else
               Row_Text = "experimental data"
               P_Str(0) = vbTab & .Data_Patm_U
            End If
            Row_Text &= vbTab & P_Str(0) & vbTab & "offset" & vbTab & P_Str(1)
            I += 1
            balise(I) = "P atmospheric (absolute)" & vbTab & Row_Text

            'P flowmeter
            Row_Text = ""
            ' The flowmeter pressure applies only to a gas. A liquid gets a fixed explanatory text
            ' in its place.
            If PERM_Misc.PermFluid.Type_Fluid = "gas" Then
               unit_p = "pressure"
               n = Factor_Unit(unit_p, .Data_PQ_U)
               Val(1) = .Data_PQ_Offset_SI / n
               P_Str(1) = Format(Val(1), .Data_PQ_Offset_F) & vbTab & .Data_PQ_U
               If .Data_PQ_Constant Then
                  Row_Text = "constant"
                  Val(0) = .Data_PQ_SI(1) / n
                  P_Str(0) = Format(Val(0), .Data_PQ_F) & vbTab & .Data_PQ_U
               Else
                  ' A non-constant flowmeter pressure is labelled with its own Data_PQ_Type text
                  ' rather than "experimental data".
                  Row_Text = .Data_PQ_Type
                  P_Str(0) = vbTab & .Data_PQ_U
               End If
               Row_Text &= vbTab & P_Str(0) & vbTab & "offset" & vbTab & P_Str(1)
            Else
               Row_Text = "not used, the fluid is a liquid."
            End If

            I += 1
            balise(I) = "P at flowmeter (relative)" & vbTab & Row_Text

            'rate
            Row_Text = ""
            ' The flow-rate kind picks both the unit family and the unit printed at the end of the
            ' row. The factor n found here is reused for the maximum rate below.
            Select Case .Data_FlowRate_Type
               Case "mass"
                  unit_p = "flowrate_m"
                  n = Factor_Unit(unit_p, .Data_Qmass_U)
                  Row_Text = .Data_Qmass_U
               Case "volume"
                  unit_p = "flowrate"
                  n = Factor_Unit(unit_p, .Data_Qvol_U)
                  Row_Text = .Data_Qvol_U
            End Select
            ' When the default maximum is in use, the row says "from data" instead of a number.
            If .Calcul_Qmax_Default Then
               P_Str(0) = "from data"
            Else
               Val(0) = .Calcul_Qmax_SI / n
               P_Str(0) = Format(Val(0), .Data_Qvol_F)
            End If
            I += 1
            balise(I) = "Flow rate" & vbTab & "maximum flow rate" & vbTab & P_Str(0) & vbTab & Row_Text
            ' Everything after this point belongs to the unsteady layout.
            Exit Sub
         End If

         With Permeability_USS

            nb = ""
            If .P_input Then
               nb = "pressure-volume"
            Else
               nb = "2 volumes"
            End If
            ' The input mode is appended to the existing type row (index 1) rather than given its
            ' own row, e.g. "type:", the type, then "pressure-volume".
            balise(I) &= vbTab & nb

            'P atm
            unit_p = "pressure"
            ' Index 0 of the pressure arrays holds atmospheric pressure. Indices 1 and 2 hold the
            ' two outlet pressures, and 3 and 4 hold the steady-state profile.
            n = Factor_Unit(unit_p, .Pressure_U(0))
            Val(0) = .Pressure_SI(0) / n
            P_Str(0) = Format(Val(0), .Pressure_F(0))
            I += 1
            balise(I) = "P atm (absolute):" & vbTab & P_Str(0) & vbTab & .Pressure_U(0)

            'Constant pressure
            nb = "outlet's pressures (relative):"
            ' Writes two rows. Only the first carries the header label, because nb is cleared at
            ' the end of each pass, so the second row starts with a tab.
            For z = 1 To 2
               unit_p = "pressure"
               n = Factor_Unit(unit_p, .Pressure_U(z))
               If .Type_Pressure(z) = "From_File" Then
                  ' In pressure-volume mode the second from-file pressure is not labelled
                  ' "initial". For example, with darcypress and z = 2 the text becomes a tab
                  ' followed by "P up from data".
                  If (.P_input And (z = 2)) Then
                     nb &= vbTab 'donnees USS down : up= p atm
                  Else
                     nb &= vbTab & "initial "
                  End If
                  nb &= "P" & P_Nb(z) & " from data"
                  ' A from-file pressure takes its starting value from VAR_EditPoints(7) or (8).
                  ' Val(z - 1) is kept because the initial-sample rows below reuse it.
                  Val(z - 1) = VAR_EditPoints(6 + z).LowerX_Values_SI / n
               Else
                  Val(z - 1) = .Pressure_SI(z) / n
                  nb &= vbTab & .Type_Pressure(z) & " P" & P_Nb(z)
               End If
               P_Str(z - 1) = Format(Val(z - 1), .Pressure_F(z)) & vbTab & .Pressure_U(z)
               I += 1
               balise(I) = nb & vbTab & P_Str(z - 1)
               nb = ""
            Next z

            'P sample init
            nb = ""
            ' The P1 and P2 cases reuse Val from the outlet loop, so that loop must run first, and
            ' both sample rows then show the same pressure. If no case matches, P_Str still holds
            ' the outlet strings.
            Select Case .P_Init_Sample
               Case "P1"
                  nb = "constant pressure at P" & P_Nb(1)
                  P_Str(0) = Format(Val(0), .Pressure_F(1)) & vbTab & .Pressure_U(1) : P_Str(1) = P_Str(0)
               Case "P2"
                  nb = "constant pressure at P" & P_Nb(2)
                  P_Str(1) = Format(Val(1), .Pressure_F(2)) & vbTab & .Pressure_U(2) : P_Str(0) = P_Str(1)
               Case "P1P2"
                  nb = "steady-state profile"
                  unit_p = "pressure"
                  n = Factor_Unit(unit_p, .Pressure_U(3))
                  For z = 0 To 1
                     ' Both profile pressures (SI indices 3 and 4) are converted and formatted
                     ' with the unit and format stored at index 3.
                     Val(z) = .Pressure_SI(z + 3) / n
                     P_Str(z) = Format(Val(z), .Pressure_F(3)) & vbTab & .Pressure_U(3)
                  Next z
            End Select
            I += 1
            balise(I) = "initial sample pressure (relative):" & vbTab & nb

            'inlet
            For z = 1 To 2
               I += 1
               balise(I) = vbTab & "P" & P_Nb(z) & vbTab & P_Str(z - 1)
            Next z

            'volume
            I += 1
            ' Each volume row is laid out as an empty column followed by three label, value and
            ' unit triples. This puts V in columns 1 to 3, Vd in 4 to 6 and C V in 7 to 9,
            ' matching this header.
            balise(I) = "cell and volumes:" & vbTab & "reservoirs" & vbTab & vbTab & vbTab _
                        & "dead volumes" & vbTab & vbTab & vbTab & "compressibilities"
            For z = 1 To 2
               I += 1
               unit_p = "volume"
               n = Factor_Unit(unit_p, .Vol_USS_U(z))
               Val(0) = .Vol_USS_SI(z) / n
               P_Str(0) = Format(Val(0), .Vol_USS_F(z)) & vbTab & .Vol_USS_U(z)
               balise(I) = vbTab & "V" & P_Nb(z) & vbTab & P_Str(0)

               unit_p = "volume"
               n = Factor_Unit(unit_p, .Dead_Volume_U(z))
               Val(0) = .Dead_Volume_SI(z) / n
               P_Str(0) = Format(Val(0), .Dead_Volume_F(z)) & vbTab & .Dead_Volume_U(z)
               balise(I) &= vbTab & "Vd" & P_Nb(z) & vbTab & P_Str(0)

               unit_p = "inverse_pressure"
               n = Factor_Unit(unit_p, .ComprV_U(z))
               Val(0) = .ComprV_SI(z) / n
               P_Str(0) = Format(Val(0), .ComprV_F(z)) & vbTab & .ComprV_U(z)
               balise(I) &= vbTab & "C V" & P_Nb(z) & vbTab & P_Str(0)
            Next z

            '++++++  ajout 05/2012 ++++++++++++++++++++++++++
            'cell compressibility
            I += 1
            unit_p = "inverse_pressure"
            n = Factor_Unit(unit_p, .ComprCell_U)
            Val(0) = .ComprCell_SI / n
            P_Str(0) = Format(Val(0), .ComprCell_F) & vbTab & .ComprCell_U
            ' Seven tabs place "C cell" in column 7, under the compressibilities heading.
            balise(I) = vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab _
                        & "C cell" & vbTab & P_Str(0)
            '++++++++++++++++++++++++++++++++++

         End With

      End With

   End Sub

   ''' <summary>
   ''' Writes exactly seven rows (0 to 6): the three inputs, a header naming three correlations,
   ''' then one row each for Kinf and b.
   ''' </summary>
   Private Sub PERMSaveAscii_Klinkenberg(ByRef balise() As String)

      ReDim balise(6)

      Dim nb As String
      Dim z As Short
      Dim P_Str(1) As String
      Dim Val As Double
      Dim unit_p As String
      Dim n As Double
      '----------------------------------------------

      I = 0
      balise(I) = "KLINKENBERG CORRELATIONS"

      ' The values come from GEN_Defaut.Klinken_Correl, not from the permeability record used by
      ' the other sections.
      With QUARIDOR.GEN_Defaut.Klinken_Correl

         unit_p = "permeability"
         n = Factor_Unit(unit_p, .Kg_U)
         Val = .Kg_SI / n
         P_Str(1) = Format(Val, .Kg_F) & vbTab & .Kg_U
         I += 1
         balise(I) = "Input" & vbTab & "gas permeability:" & vbTab & P_Str(1)

         unit_p = "porosity"
         n = Factor_Unit(unit_p, .Phi_U)
         Val = .Phi_SI / n
         P_Str(1) = Format(Val, .Phi_F) & vbTab & .Phi_U
         I += 1
         balise(I) = vbTab & "porosity:" & vbTab & P_Str(1)

         unit_p = "pressure"
         n = Factor_Unit(unit_p, .P_U)
         Val = .P_SI / n
         P_Str(1) = Format(Val, .P_F) & vbTab & .P_U
         I += 1
         balise(I) = vbTab & "pressure:" & vbTab & P_Str(1)

         I += 1
         ' The column order here must match z = 1 to 3 in the two loops below.
         balise(I) = "correlations" & vbTab & "Jones and Owens" & vbTab & "Heid" & vbTab & "Sampath and Kleighin"

         nb = "Kinf"
         unit_p = "permeability"
         ' A single factor taken from KInf_U(1) converts all three values, so the unit is printed
         ' once, at the end of the row.
         n = Factor_Unit(unit_p, .KInf_U(1))
         For z = 1 To 3
            Val = .KInf_SI(z) / n
            P_Str(1) = Format(Val, .KInf_F(z))
            nb &= vbTab & P_Str(1)
         Next z
         I += 1
         balise(I) = nb & vbTab & .KInf_U(1)

         nb = "b"
         unit_p = "pressure"
         ' b follows the same pattern: one factor from b_U(1), three values, then the unit once.
         n = Factor_Unit(unit_p, .b_U(1))
         For z = 1 To 3
            Val = .b_SI(z) / n
            P_Str(0) = Format(Val, .b_F(z))
            nb &= vbTab & P_Str(0)
         Next z
         I += 1
         balise(I) = nb & vbTab & .b_U(1)

      End With

   End Sub

   ''' <summary>
   ''' Writes the fitted results. The DP offset and tubing rows appear only for the SS sub-category,
   ''' and disabled corrections print "no" instead of a value.
   ''' </summary>
   Private Sub PERMSaveAscii_Results(ByRef balise() As String)

      ReDim balise(7)

      Dim z As Short
      Dim P_Str(1) As String
      Dim Val As Double
      Dim unit_p As String
      Dim n As Double
      '----------------------------------------------

      I = 0
      balise(I) = "CALCULATION RESULTS"

      With PERM_Misc.Permeability

         unit_p = "permeability"
         n = Factor_Unit(unit_p, .K_U)
         Val = .K_SI / n
         P_Str(1) = Format(Val, .K_Initial_F) & vbTab & .K_U
         I += 1
         balise(I) = "permeability:" & vbTab & P_Str(1)

         ' Only the SS sub-category reports a fitted pressure offset.
         If GEN_Info.SousCategorie = "SS" Then
            unit_p = "pressure"
            n = Factor_Unit(unit_p, .Offset_U)
            Val = .Offset_SI / n
            P_Str(1) = Format(Val, .Offset_Initial_F) & vbTab & .Offset_U
            I += 1
            balise(I) = "DP offset:" & vbTab & P_Str(1)
         End If

         If .Klinkenberg Then
            unit_p = "pressure"
            n = Factor_Unit(unit_p, .b_U)
            Val = .b_SI / n
            P_Str(1) = Format(Val, .b_Initial_F) & vbTab & .b_U
         Else
            ' Writing "no" keeps the Klinkenberg row present when the correction is off.
            P_Str(1) = "no"
         End If
         I += 1
         balise(I) = "Klinkenberg b:" & vbTab & P_Str(1)

         ' Correctif inertiel 22/01/14
         If .Inertia Then
            unit_p = "inverse_length"
            n = Factor_Unit(unit_p, .beta_U)
            Val = .beta_SI / n
            P_Str(1) = Format(Val, .beta_Initial_F) & vbTab & .beta_U
         Else
            P_Str(1) = "no"
         End If
         I += 1
         balise(I) = "Inertial beta:" & vbTab & P_Str(1)

         If GEN_Info.SousCategorie = "SS" Then
            'line correction
            If .Tubing_Renamed Then
               I += 1
               balise(I) = "tubing correction" & vbTab & "diameter (" & .Tubing_Diameter_U _
                        & ")" & vbTab & "length (" & .Tubing_Length_U & ")"
               For z = 1 To .Tubing_Nb
                  ' A tubing entry is listed only when the product of its diameter and length is
                  ' positive, so an entry with a zero diameter or length is left out.
                  If (.Tubing_Diameter_SI(z) * .Tubing_Length_SI(z)) > 0 Then
                     unit_p = "length"
                     n = Factor_Unit(unit_p, .Tubing_Diameter_U)
                     Val = .Tubing_Diameter_SI(z) / n
                     P_Str(0) = Format(Val, .Tubing_Diameter_F)
                     unit_p = "length"
                     n = Factor_Unit(unit_p, .Tubing_Length_U)
                     Val = .Tubing_Length_SI(z) / n
                     P_Str(1) = Format(Val, .Tubing_Length_F)
                     I += 1
                     balise(I) = vbTab & P_Str(0) & vbTab & P_Str(1)
                  End If
               Next z
            Else
               I += 1
               balise(I) = "tubing correction" & vbTab & "no"
            End If
         End If
      End With

   End Sub

   ''' <summary>
   ''' Writes rows 0 to 4 always, then four optimisation rows when FitOnData is false. Index 8 is
   ''' reached only when the log-scale row is also written.
   ''' </summary>
   Private Sub PERMSaveAscii_Simulation(ByRef balise() As String)

      ReDim balise(8)

      Dim nb As String
      Dim z As Short
      Dim P_Nb(2), P_Str(1) As String
      Dim Val As Double
      Dim unit_p As String
      Dim n As Double

      '##### ajout le 02072018 : liens vers les numéros des pressiosn avec les bons tags
      If GEN_Info.SousCategorie = "USS" Then
         If GEN_Info.Categorie = "darcypress" Then
            'core flood oil brine : down et up
            P_Nb(1) = " down" : P_Nb(2) = " up"
         Else
            'perm
            P_Nb(1) = "1" : P_Nb(2) = "2"
         End If
      End If

      I = 0
      balise(I) = "SIMULATION"

      With Permeability_USS

         'simulated values
         unit_p = "time"
         n = Factor_Unit(unit_p, .Duration_U)
         Val = .Duration_SI / n
         P_Str(1) = Format(Val, .Duration_F) & vbTab & .Duration_U
         I += 1
         balise(I) = "duration:" & vbTab & P_Str(1)
         P_Str(1) = Format(.Precision, .Precision_F)
         I += 1
         balise(I) = "accuracy:" & vbTab & P_Str(1)

         'grid parameters
         P_Str(0) = Format(.Nb_Maille)
         ' The grid base is always formatted but is printed only for a non-uniform grid.
         P_Str(1) = Format(.GridBase, .GridBase_F)
         If .UniformGrid Then
            I += 1
            balise(I) = "uniform grid" & vbTab & "number of blocks"
            I += 1
            balise(I) = vbTab & P_Str(0)
         Else
            I += 1
            balise(I) = "non-uniform drid" & vbTab & "number of blocks" _
                        & vbTab & "base"
            I += 1
            balise(I) = vbTab & P_Str(0) & vbTab & P_Str(1)
         End If

         If Not (.FitOnData) Then
            nb = ""
            ' Later true flags overwrite earlier ones, so the highest set index wins. For example,
            ' with P_Fit(1) and P_Fit(3) both true the text is "done on P1 and P2". With none set,
            ' the text stays empty.
            For z = 0 To 3
               If .P_Fit(z) Then
                  Select Case z
                     Case 0
                        nb = "done on DP"
                     Case 1 To 2
                        nb = "done on P" & P_Nb(z)
                     Case 3
                        nb = "done on P" & P_Nb(1) & " and P" & P_Nb(2)
                  End Select
               End If
            Next z
            I += 1
            balise(I) = "OPTIMIZATION" & vbTab & nb

            I += 1
            balise(I) = "max number of points" & vbTab & Format(.NbPoints_Opt_Tot)
            If .Borne_Cout_Active Then
               For z = 1 To 2
                  unit_p = "time"
                  n = Factor_Unit(unit_p, .Borne_Cout_U)
                  Val = .Borne_Cout_SI(z) / n
                  P_Str(z - 1) = Format(Val, .Borne_Cout_F(z))
               Next z
            Else
               ' Without active bounds, the interval runs from 0 to the full duration. The
               ' duration is converted to the Borne_Cout_U unit but uses the duration's format.
               P_Str(0) = "0"
               unit_p = "time"
               n = Factor_Unit(unit_p, .Borne_Cout_U)
               Val = .Duration_SI / n
               P_Str(1) = Format(Val, .Duration_F)
            End If
            I += 1
            balise(I) = "time interval" & vbTab & P_Str(0) & vbTab & P_Str(1) & vbTab & .Borne_Cout_U

            If Simul_Output.LogScale Then
               I += 1
               balise(I) = "log scale base" & vbTab & Format(Simul_Output.Base)
               If Simul_Output.Logscale_Reverse Then
                  ' "reverse" is appended to the same log-scale row rather than written as a new
                  ' row.
                  balise(I) &= vbTab & "reverse"
               End If
            End If

         End If

      End With

   End Sub
#End Region

End Module
