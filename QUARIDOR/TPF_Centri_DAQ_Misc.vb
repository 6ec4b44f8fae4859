' Holds the centrifuge acquisition state for six slots, one per core holder channel. It loads that
' state from keyed entries in a project file, saves it, resets it to defaults, and turns recorded
' series into graph points. CentriDAQ_Open_Open and CentriDAQ_Save_Save are the entry points: each
' handles the DAQ settings and, for CentriDAQ only, the channel list, then the CentriDAQ_Data
' block, the annotations and each slot's info, sample, fluid and flow objects. The module field
' balise carries the current key prefix between calls. Default_CentriDAQ runs the data, DAQ,
' channel and annotation defaults in an order where later steps read what earlier ones set. The
' graph routines pick their graph and slot from the shared Indice and write X, Y and a constant
' third row into GEN_GraphData_prov.
Option Compare Text

''' <summary>
''' Because of Option Compare Text, every string = test and every Select Case on strings in this
''' module ignores case, so a SousCategorie of "centrivinci" takes the same branch as "CentriVinci".
''' </summary>
Module TPF_Centri_DAQ_Misc

    ''' <summary>
    ''' Module-wide scratch values: a holds the key built for each read in CentriDAQ_Open_Data, b
    ''' receives each correction vector from Open_Vect_Obj_As_String, and c, which this module never
    ''' assigns, fills the remaining argument slots of loWriteLine.
    ''' </summary>
    Private a, c, b As Object
    ''' <summary>
    ''' Key prefix shared by the open and save routines; each routine sets it just before the call
    ''' that uses it, so no value carries over between routines.
    ''' </summary>
    Private balise As String
    ''' <summary>
    ''' The one saved block of centrifuge settings and per-slot arrays; it is filled by
    ''' Default_CentriDAQ_Data and CentriDAQ_Open_Data, written by CentriDAQ_Save_Data and reset by
    ''' CentriDAQ_CleanUp.
    ''' </summary>
    Public CentriDAQ_Data As CentriDAQ_Data_Def

    ' ==================================================================================================================
    '   Handle CentriDAQ/CentriVinci default file
    ' ==================================================================================================================
    Public Sub CentriDAQ_Open_Data()

        Dim i As Integer
        Dim j As Integer

        ' for compatibility with previous CentriDAQ data file
        ' need to check as the file was saved inder the name CentriDAQ_Data
        ' and new version is CentriVInci_Data
        balise = "CentriVinci_Data"
        ' The newer section name is tried first and the older one second; balise keeps the name
        ' that was found, so every key below is read under that same prefix.
        GetFile_Balise(balise)
        If Not Navigation.SuccesGetData Then
            balise = "CentriDAQ_Data"
            GetFile_Balise(balise)
            ' If neither section exists, the routine returns and every field keeps what it held
            ' before, normally the values from Default_CentriDAQ_Data.
            If Not Navigation.SuccesGetData Then Exit Sub
        End If

        ' Each field is read under the key prefix + "." + field name, which matches the keys
        ' CentriDAQ_Save_Data writes.
        With CentriDAQ_Data
            a = balise + ".Recording_Auto_SI"
            GetData_Balise(a, .Recording_Auto_SI)
            a = balise + ".Recording_Auto_F"
            GetData_Balise(a, .Recording_Auto_F)
            a = balise + ".Recording_Auto_U"
            GetData_Balise(a, .Recording_Auto_U)

            a = balise + ".Stabilization_SI"
            GetData_Balise(a, .Stabilization_SI)
            a = balise + ".Stabilization_F"
            GetData_Balise(a, .Stabilization_F)
            a = balise + ".Stabilization_U"
            GetData_Balise(a, .Stabilization_U)

            a = balise + ".stab_duree_SI"
            GetData_Balise(a, .Stab_Duree_SI)
            a = balise + ".stab_duree_F"
            GetData_Balise(a, .Stab_Duree_F)
            a = balise + ".stab_duree_U"
            GetData_Balise(a, .Stab_Duree_U)

            a = balise + ".Speed_F"
            GetData_Balise(a, .Speed_F)
            a = balise + ".Speed_U"
            GetData_Balise(a, .Speed_U)

            a = balise + ".X_U"
            GetData_Balise(a, .X_U)

            a = balise + ".Vol_U"
            GetData_Balise(a, .Vol_U)

            a = balise + ".Sat_U"
            GetData_Balise(a, .Sat_U)

            a = balise + ".Pc_U"
            GetData_Balise(a, .Pc_U)

            ' Indexes 0 to 5 are the six slots, and every per-slot array here must already be
            ' sized to at least 6, as Default_CentriDAQ_Data does.
            For i = 0 To 5
                a = balise + ".Godet_Active_" + CStr(i)
                GetData_Balise(a, .Godet_Active(i))
                a = balise + ".Xinit_Auto_" + CStr(i)
                GetData_Balise(a, .Xinit_Auto(i))
                a = balise + ".Xinit_SI_" + CStr(i)
                GetData_Balise(a, .Xinit_SI(i))
                a = balise + ".X_F_" + CStr(i)
                GetData_Balise(a, .X_F(i))
                a = balise + ".Xinit_F_" + CStr(i)
                GetData_Balise(a, .Xinit_F(i))
                a = balise + ".Sat_F_" + CStr(i)
                GetData_Balise(a, .Sat_F(i))
                a = balise + ".Vol_F_" + CStr(i)
                GetData_Balise(a, .Vol_F(i))
                a = balise + ".Pc_F_" + CStr(i)
                GetData_Balise(a, .Pc_F(i))
                a = balise + ".X_Cor_F_" + CStr(i)
                GetData_Balise(a, .X_Cor_F(i))
                a = balise + ".File_CorShort_" + CStr(i)
                GetData_Balise(a, .File_CorShort(i))
            Next

            a = balise + ".New_Step_Nb"
            GetData_Balise(a, .New_Step_Nb)
            ' A count of zero or less skips the times and leaves New_Step_Time as it was.
            If .New_Step_Nb > 0 Then
                ReDim .New_Step_Time(0 To .New_Step_Nb)
                ' The array is sized 0 to the count and filled from index 1, so slot 0 stays
                ' unused; for a count of 3, indexes 1 to 3 receive the three stored times.
                GetNum_balise(balise + ".BlocTime_1_Nb", .New_Step_Time, 1)
            End If

            a = balise + ".Speed_Cor_U"
            GetData_Balise(a, .Speed_Cor_U)
            a = balise + ".dX_Cor_U"
            GetData_Balise(a, .dX_Cor_U)
            For i = 0 To 5
                ' Resetting b to a scalar before each read means a slot with no stored vector
                ' fails IsArray and is skipped, instead of reusing the previous slot's vector.
                b = 0
                Open_Vect_Obj_As_String(b, balise + ".Speed_Cor_SI_" + CStr(i))
                If IsArray(b) Then
                    ' ReDim Preserve can change only the last dimension, so all six rows share one
                    ' column count, set by the longest vector loaded. Shorter rows are padded with
                    ' zeros.
                    If .Speed_Cor_SI Is Nothing OrElse UBound(b) > UBound(.Speed_Cor_SI, 2) Then ReDim Preserve .Speed_Cor_SI(0 To 5, 0 To UBound(b))
                    ' Worked case: slot 0 has 3 speeds and slot 1 has 5. The width grows from the
                    ' default 1 column to 3, then to 5. Row 0's new columns 3 and 4 are zero, and
                    ' row 1 is filled in full.
                    For j = 0 To UBound(.Speed_Cor_SI, 2)
                        .Speed_Cor_SI(i, j) = If(j <= UBound(b), b(j), 0)
                    Next
                    ' The dX vector is read only when a speed vector exists, and its width grows
                    ' independently with this vector.
                    Open_Vect_Obj_As_String(b, balise + ".dX_Cor_SI_" + CStr(i))
                    If .dX_Cor_SI Is Nothing OrElse UBound(b) > UBound(.dX_Cor_SI, 2) Then ReDim Preserve .dX_Cor_SI(0 To 5, 0 To UBound(b))
                    For j = 0 To UBound(.dX_Cor_SI, 2)
                        .dX_Cor_SI(i, j) = If(j <= UBound(b), b(j), 0)
                    Next
                    ' Flag_Cor is only ever set to True here, marking the rows that
                    ' CentriDAQ_Save_Data will write back.
                    .Flag_Cor(i) = True
                End If
            Next

        End With


    End Sub

    Public Sub CentriDAQ_Open_Open()

        Dim i As Short
        Dim Txt As String

        ' The DAQ block is read before anything else, and channels are read only for the CentriDAQ
        ' subcategory, which matches the order and condition in CentriDAQ_Save_Save.
        DAQopen_DAQ()
        If GEN_Info.SousCategorie = "CentriDAQ" Then
            balise = "Channel"
            DAQopen_Channel(Channel, balise)
        End If
        ' CentriDAQ_Open_Data sets balise itself, so the "Channel" prefix set above does not leak
        ' into it.
        CentriDAQ_Open_Data()
        balise = "Anot"
        GENOpen_GraphAnnotation(Anot, balise)

        ' READ FLUID, TPF FLOW AND SAMPLE PARAMETERS =====================================
        ' for compatibility with CentriIPF data file
        ' need to check as the file was saved under the name _CentriIPF 0 to 4 , new version is _CentriDAQ
        GetFile_Balise("GEN_Info_CentriVinci0")
        ' The probe on slot 0 decides the suffix for all six slots. A file with a
        ' GEN_Info_CentriVinci0 section uses "_CentriVinci", and any other file uses "_CentriDAQ",
        ' which is the form CentriDAQ_Save_Save writes.
        If Navigation.SuccesGetData Then Txt = "_CentriVinci" Else Txt = "_CentriDAQ"
        For i = 0 To 5

            balise = "GEN_Info" + Txt + CStr(i)
            GENOpen_Info(GEN_Info_CentriDAQ(i), balise)
            With GEN_Info_CentriDAQ(i)
                ' Slots stored with the CentriIPF subcategory are renamed on load, so later tests
                ' only need to match "CentriDAQ".
                If .SousCategorie = "CentriIPF" Then .SousCategorie = "CentriDAQ"
            End With

            balise = "Sample" + Txt + CStr(i)
            GENOpen_Sample(Sample_CentriDAQ(i), balise)
            balise = "RefFluid" + Txt + CStr(i)
            GENOpen_Fluid(RefFluid_CentriDAQ(i), balise)
            balise = "NonRefFluid" + Txt + CStr(i)
            GENOpen_Fluid(NonRefFluid_CentriDAQ(i), balise)
            balise = "TPF_Flow" + Txt + CStr(i)
            TPFOpen_TPF_flow(TPF_Flow_CentriDAQ(i), balise)
        Next

        ' The loop variable is the shared Indice, so each call below runs while Indice names
        ' series 32 to 37, the six slots' correction series; Indice is left at 38 after the loop.
        For Indice = 32 To 37
            If VAR_DataPoints(Indice).NbPoints > 0 Then
                GEN_DataPoints_to_EditPoints()
                Actualisation_EditPoints()
                VAR_InfoProperties(Indice).Analytical_Type = "linear"
            End If
        Next

        For Indice = 67 To 74
            ' At 74 the shared index jumps to 102, so the loop covers series 67 to 73 and 102, the
            ' same series the default channels display. The following Next takes Indice to 103,
            ' which ends the loop.
            If Indice = 74 Then Indice = 102
            If VAR_DataPoints(Indice).NbPoints > 0 Then
                GEN_DataPoints_to_EditPoints()
                Actualisation_EditPoints()
                VAR_InfoProperties(Indice).Analytical_Type = "linear"
            End If
        Next

    End Sub


    ' ==================================================================================================================
    '   Handle CentriDAQ/CentriVinci default file
    ' ==================================================================================================================
    Private Sub CentriDAQ_Save_Data()

        ' The block is always written under the older section name, so a file saved here is read
        ' back through the fallback in CentriDAQ_Open_Data.
        balise = "CentriDAQ_Data"

        ' A header line carrying only the section name comes first, before the keyed fields.
        loWriteLine(1, balise, c, c)
        With CentriDAQ_Data
            loWriteLine(1, balise + ".Recording_Auto_SI", .Recording_Auto_SI, c)
            loWriteLine(1, balise + ".Recording_Auto_F", .Recording_Auto_F, c)
            loWriteLine(1, balise + ".Recording_Auto_U", .Recording_Auto_U, c)

            loWriteLine(1, balise + ".Stabilization_SI", .Stabilization_SI, c)
            loWriteLine(1, balise + ".Stabilization_F", .Stabilization_F, c)
            loWriteLine(1, balise + ".Stabilization_U", .Stabilization_U, c)

            loWriteLine(1, balise + ".Stab_Duree_SI", .Stab_Duree_SI, c)
            loWriteLine(1, balise + ".Stab_Duree_F", .Stab_Duree_F, c)
            loWriteLine(1, balise + ".Stab_Duree_U", .Stab_Duree_U, c)

            loWriteLine(1, balise + ".Speed_F", .Speed_F, c)
            loWriteLine(1, balise + ".Speed_U", .Speed_U, c)

            loWriteLine(1, balise + ".X_U", .X_U, c)
            loWriteLine(1, balise + ".Vol_U", .Vol_U, c)
            loWriteLine(1, balise + ".Sat_U", .Sat_U, c)
            loWriteLine(1, balise + ".Pc_U", .Pc_U, c)

            For i = 0 To 5
                loWriteLine(1, balise + ".Godet_Active_" + CStr(i), .Godet_Active(i), c)
                loWriteLine(1, balise + ".Xinit_Auto_" + CStr(i), .Xinit_Auto(i), c)
                loWriteLine(1, balise + ".Xinit_SI_" + CStr(i), .Xinit_SI(i), c)
                loWriteLine(1, balise + ".X_F_" + CStr(i), .X_F(i), c)
                loWriteLine(1, balise + ".Xinit_F_" + CStr(i), .Xinit_F(i), c)
                loWriteLine(1, balise + ".Sat_F_" + CStr(i), .Sat_F(i), c)
                loWriteLine(1, balise + ".Vol_F_" + CStr(i), .Vol_F(i), c)
                loWriteLine(1, balise + ".Pc_F_" + CStr(i), .Pc_F(i), c)
                loWriteLine(1, balise + ".X_Cor_F_" + CStr(i), .X_Cor_F(i), c)
                loWriteLine(1, balise + ".File_CorShort_" + CStr(i), .File_CorShort(i), c)
            Next
            ' The SI arrays X_SI, Vol_SI, Sat_SI and Pc_SI are not written; only their _F
            ' counterparts and the units go to the file.
            loWriteLine(1, balise + ".New_Step_Nb", .New_Step_Nb, c)
            If .New_Step_Nb > 0 Then
                ' The times follow the count under the key that Open_Data reads them from.
                loWriteLine(1, balise + ".BlocTime_1_Nb", .New_Step_Nb, c)
                For i = 1 To .New_Step_Nb
                    ' Each time goes on its own line without a key, directly after the
                    ' BlocTime_1_Nb count line, with indexes 1 to New_Step_Nb in order.
                    loWriteLine(1, .New_Step_Time(i), c, c)
                Next
            End If
            ' T becomes True if any slot loaded or set a correction; without one, neither the
            ' correction units nor any vectors are written.
            Dim T As Boolean = False
            For I = 0 To 5
                T = T Or .Flag_Cor(I)
            Next

            If T Then
                Dim V(), V1() As Double
                loWriteLine(1, balise + ".Speed_Cor_U", .Speed_Cor_U, c)
                loWriteLine(1, balise + ".dX_Cor_U", .dX_Cor_U, c)
                ' Both vectors take the current column count of Speed_Cor_SI; V1 is sized like V,
                ' and the copy only carries V's initial zeros into it.
                ReDim V(0 To UBound(.Speed_Cor_SI, 2))
                ReDim V1(0 To V.Length - 1)
                Array.Copy(V, V1, V.Length)
                For i = 0 To 5
                    If .Flag_Cor(i) Then
                        ' A row is written at the full shared width, so a row padded with zeros on
                        ' load is saved with those zeros; a 3-value row in a 5-column array is
                        ' saved as 5 values.
                        For j = 0 To UBound(.Speed_Cor_SI, 2)
                            V(j) = .Speed_Cor_SI(i, j)
                            V1(j) = .dX_Cor_SI(i, j)
                        Next
                        ' Only flagged rows are written, under the same per-slot keys
                        ' CentriDAQ_Open_Data reads.
                        Save_Vect_As_String(V, balise + ".Speed_Cor_SI_" + CStr(i))
                        Save_Vect_As_String(V1, balise + ".dX_Cor_SI_" + CStr(i))
                    End If
                Next
            End If
        End With

    End Sub


    Public Sub CentriDAQ_Save_Save()

        Dim i As Short

        ' The save order matches CentriDAQ_Open_Open: DAQ, channels only for CentriDAQ, the data
        ' block, annotations, then the six slots.
        DAQSave_DAQ()
        If GEN_Info.SousCategorie = "CentriDAQ" Then
            balise = "Channel"
            DAQSave_Channel(Channel, balise)
        End If
        CentriDAQ_Save_Data()

        ' With no annotations nothing is written for Anot, so the default single empty annotation
        ' is never saved.
        If Anot.Nb > 0 Then
            balise = "Anot"
            GENSave_GraphAnnotation(Anot, balise)
        End If
        For i = 0 To 5
            ' Keys always use the "_CentriDAQ" suffix, so a file loaded with the "_CentriVinci"
            ' suffix is rewritten in the "_CentriDAQ" form.
            balise = "GEN_Info_CentriDAQ" + CStr(i)
            GENSave_Info(GEN_Info_CentriDAQ(i), balise)

            balise = "Sample_CentriDAQ" + CStr(i)
            GENSave_Sample(Sample_CentriDAQ(i), balise)

            balise = "RefFluid_CentriDAQ" + CStr(i)
            GENSave_Fluid(RefFluid_CentriDAQ(i), balise)

            balise = "NonRefFluid_CentriDAQ" + CStr(i)
            GENSave_Fluid(NonRefFluid_CentriDAQ(i), balise)

            balise = "TPF_Flow_CentriDAQ" + CStr(i)
            TPFSave_TPF_flow(TPF_Flow_CentriDAQ(i), balise)
        Next

    End Sub

    ' ==================================================================================================================
    '   CALCULS CENTRII
    ' ==================================================================================================================

    Public Sub DAQ_Centri_calcul_Pc(ByRef Omega As Double, ByRef Pc As Double)

        ' This local a shadows the module field a inside this routine.
        Dim a As Double

        ' The density difference of the two current fluids, taken from the global RefFluid and
        ' NonRefFluid, so the caller must load the right slot's fluids first.
        a = RefFluid.Density_SI - NonRefFluid.Density_SI

        With PcCentri
            ' For any CentriType other than "top" or "bottom", Coeff keeps its previous value.
            Select Case TPF_Flow.CentriType
                Case "top"
                    .Coeff = 0.5 * a * (.Sample_Rplaque ^ 2 - .Sample_Rmin ^ 2)
                Case "bottom"
                    .Coeff = -0.5 * a * (.Sample_Rmax ^ 2 - .Sample_Rplaque ^ 2)
            End Select
            ' Worked case for "top": a = 200, Rplaque = 0.1, Rmin = 0.05 gives Coeff = 0.5 × 200 ×
            ' (0.01 − 0.0025) = 0.75, and Omega = 100 gives Pc = 7500. For "bottom" the sign is
            ' negative.
            Pc = .Coeff * Omega ^ 2
        End With

    End Sub

    ' ==================================================================================================================
    '   INITIALISATION DES VARIABLES TPF
    ' ==================================================================================================================
    Public Sub Default_CentriDAQ()

        Dim i As Short

        ' ReDim Preserve sizes the default arrays to six slots and keeps any values already in the
        ' first slots.
        ReDim Preserve TPF_Defaut.GEN_Info_CentriDAQ(0 To 5)
        ReDim Preserve TPF_Defaut.TPF_Flow_CentriDAQ(0 To 5)
        ReDim Preserve TPF_Defaut.Sample_CentriDAQ(0 To 5)
        ReDim Preserve TPF_Defaut.RefFluid_CentriDAQ(0 To 5)
        ReDim Preserve TPF_Defaut.NonRefFluid_CentriDAQ(0 To 5)

        For i = 0 To 5
            ' Every slot receives its own Clone of the current single objects, so later edits to
            ' one slot do not pass through a shared reference.
            GEN_Info_CentriDAQ(i) = GEN_Info.Clone
            TPF_Flow_CentriDAQ(i) = TPF_Flow.Clone
            Sample_CentriDAQ(i) = Sample.Clone
            RefFluid_CentriDAQ(i) = RefFluid.Clone
            NonRefFluid_CentriDAQ(i) = NonRefFluid.Clone

        Next

        ' Order matters: the channel defaults read DAQ.Total_NumberChannels and DAQ.iCTR, and the
        ' annotation defaults read DAQ.iDisplay_CP, so both must run after Default_CentriDAQ_DAQ.
        Default_CentriDAQ_Data()
        Default_CentriDAQ_DAQ()

        ' CentriIPF takes the CentriDAQ channel layout; any other subcategory keeps the existing
        ' channels.
        Select Case GEN_Info.SousCategorie
            Case "CentriDAQ", "CentriIPF"
                Default_CentriDAQ_Channel()
            Case "CentriVinci"
                Default_CentriVinci_Channel()
        End Select
        Default_CentriDAQ_Anot()

    End Sub

    Public Sub CentriDAQ_CleanUp()
        ' Any failing step is skipped, and the remaining resets still run.
        On Error Resume Next
        Dim Empty_Data As CentriDAQ_Data_Def
        Dim Empty_DAQ As DAQ_Def
        ' Each per-slot array shrinks to a single fresh element at index 0, and earlier contents
        ' are dropped.
        ReDim GEN_Info_CentriDAQ(0)
        ReDim TPF_Flow_CentriDAQ(0)
        ReDim Sample_CentriDAQ(0)
        ReDim RefFluid_CentriDAQ(0)
        ReDim NonRefFluid_CentriDAQ(0)
        ' After this reset, every array field of CentriDAQ_Data is Nothing and every number is
        ' zero, so Default_CentriDAQ_Data must run before the per-slot loops use the arrays again.
        CentriDAQ_Data = Empty_Data.Clone
        DAQ = Empty_DAQ.Clone

    End Sub
    Private Sub Default_CentriDAQ_Anot()

        With Anot

            ' Nb = 0 still allocates index 0, so Text and X_SI each hold one empty entry.
            .Nb = 0
            ReDim .Text(0 To .Nb)
            .Text(.Nb) = ""
            ReDim .X_SI(0 To .Nb)
            .X_SI(.Nb) = 0
            ' The annotations attach to the display series that Default_CentriDAQ_DAQ sets, 103 by
            ' default.
            .Indice = DAQ.iDisplay_CP

        End With

    End Sub

    Private Sub Default_CentriDAQ_Channel()

        Dim i As Short
        Dim j As Short

        ' Channel is sized 0 to 8; index 0 is unused and channels are addressed 1 to 8.
        ReDim Channel(8)
        For i = 1 To 8
            With Channel(i)
                ' ConfigIndex is zero-based, so channel 1 gets 0 and channel 8 gets 7.
                .ConfigIndex = i - 1
                .Gain = 1
                .BoardNb = 0
                .Record = False
                .Value_SI = 0
                .Value_F = "0.000"
                .Value_UnitFactor = 1
                .Value_Unit_Shift = 0
            End With
        Next

        ' Core holders 1 to 6 display on series 68 to 73, speed on 67 and temperature on 102;
        ' these are the series that the graph routines and CentriDAQ_Open_Open use.
        For i = 1 To 6
            With Channel(i)
                .Name = "core holder " + CStr(i)
                .TypeMeasure = "volume"
                .Value_U = "cm3"
                .I_Data_Display = 67 + i
                .Actif = True
            End With
        Next
        With Channel(7)
            .Name = "Speed"
            .TypeMeasure = "speed"
            .Value_U = "rpm"
            .I_Data_Display = 67
            .Actif = True
        End With
        With Channel(8)
            .Name = "Temperature"
            .TypeMeasure = "temperature"
            .Value_U = "Celsius"
            .I_Data_Display = 102
            .Actif = False
        End With


        ' Calibration runs after the names, measures and units are set, because it copies Value_U
        ' and Actif from each channel.
        Default_CentriDAQ_Calibration()

        ' The active channels are recounted; with these defaults the six core holders and speed
        ' are active, giving 7.
        DAQ.NumberChannels = 0
        j = 0
        ' The loop indexes Channel directly, so Total_NumberChannels must not exceed 8; this local
        ' a shadows the module field.
        Dim a As Short = DAQ.Total_NumberChannels

        For i = 1 To a
            With Channel(i)
                If .Actif Then
                    DAQ.NumberChannels += 1
                    ' With these defaults, ConfigIndex runs 0 to 7, so no channel is appended to
                    ' iCTR and it stays at its single slot.
                    If .ConfigIndex = 8 Then
                        ' UBound needs iCTR to be allocated already, which Default_CentriDAQ_DAQ
                        ' does with ReDim .iCTR(0).
                        j = UBound(DAQ.iCTR)
                        ReDim DAQ.iCTR(0 To j + 1)
                        DAQ.iCTR(j + 1) = i
                    End If
                End If
            End With
        Next

    End Sub

    ''' <summary>
    ''' Calibration defaults of the eight channels, once names, measures and units are set.
    ''' </summary>
    Private Sub Default_CentriDAQ_Calibration()

        Dim i As Short
        Dim j As Short

        For i = 1 To 8
            With Channel(i)

                ' Initialize is called first, so the assignments below override whatever it sets.
                .Initialize()

                ' A channel is displayed only if it is active, and the calibration unit follows
                ' the channel's measured unit.
                .Display = .Actif
                .Cal_Unit = .Value_U
                .ConfigIndex = i - 1
                .Cal_a = 1
                .Cal_a_F = "0.000"
                ' The calibration starts as the identity, slope 1 and offset 0, and the SI forms
                ' are scaled by the unit factor for the channel's measure and unit.
                .Cal_a_SI = .Cal_a * Factor_Unit(.TypeMeasure, .Cal_Unit)
                .Cal_b = 0
                .Cal_b_F = "0.000"
                .Cal_b_SI = .Cal_b * Factor_Unit(.TypeMeasure, .Cal_Unit)

                For j = 0 To 1
                    ' The two calibration bounds start at 0 and 1.
                    .Cal_MinMax(j) = j
                    .Cal_MinMax_F(j) = "0.000"
                Next

            End With
        Next

    End Sub
    Public Sub Default_CentriDAQ_DAQ()

        With DAQ

            ' Eight channels are counted here; Default_CentriDAQ_Channel recounts to the active
            ' ones, and Default_CentriVinci_Channel leaves this 8.
            .NumberChannels = 8
            .Total_NumberChannels = 8

            .DAQ_AverageNb = 1
            .Demo = 0

            ' Each index list keeps one slot at index 0, with no entries yet.
            ReDim .DAQ_indice_Forms(0)
            ReDim .DAQ_indice_Graph(0)
            ReDim .DAQ_indice_LED(0)

            ReDim .INT_indice_Forms(0)
            ReDim .INT_indice_Graph(0)
            ReDim .INT_indice_LED(0)

            ReDim .OFF_indice_Forms(0)
            ReDim .OFF_indice_Graph(0)
            ReDim .OFF_indice_LED(0)

            .Display_Nb_F = "0"
            ' These are the display and record totals a new project starts with.
            .Display_Nb_Total = 100000
            .Display_Nb_Total_F = "0"
            .Record_Nb_Total = 10000
            .Record_Nb_Total_F = "0"

            .Period_Average_U = "s"
            .Period_Average_SI = 1
            .Period_Average_F = "0"
            .Period_CTR_DAQ = True

            .Period_Display_U = "s"
            .Period_Display_SI = 1
            .Period_Display_F = "0"
            ' Period_actual_SI starts at 9999 until an actual period is set.
            .Period_actual_SI = 9999
            .Period_actual_F = "0"

            .Period_Record_U = "s"
            .Period_Record_SI = 1
            .Period_Record_F = "0.0"

            .RecordTime_SI = 0
            .RecordTime_F = "0"
            .RecordTime_U = "min"

            .TimeWindow = False
            ' The time window starts at 60 SI units and is switched off.
            .TimeWindow_SI = 60
            .TimeWindow_F = "0"

            .Display_Run = False
            .Display_Pause = False
            .Display_Reset = False
            .Display_PremierPassage = True
            .Display_Temps_Zero = 0
            .Display_Nb = 0 ' a new project's first scan is point 1 (an earlier acquisition's count would carry over)
            .Display_PremierPassage = True

            .Record_PremierPassage = True
            .Record_Record = False
            .Record_Pause = False


            ' Display series 103 is the one Default_CentriDAQ_Anot attaches annotations to.
            .iDisplay_CP = 103


            ' Each record period list holds three entries, at indexes 0 to 2.
            ReDim .Record_Period_SI(0 To 2)
            ReDim .Record_Period_U(0 To 2)
            ReDim .Record_Period_F(0 To 2)
            ReDim .Record_Period_Time_SI(0 To 2)
            ReDim .Record_Period_Time_U(0 To 2)
            ReDim .Record_Period_Time_F(0 To 2)

            ' iCTR starts with one slot, which Default_CentriDAQ_Channel relies on when it calls
            ' UBound.
            ReDim .iCTR(0)

        End With

    End Sub

    Public Sub Default_CentriDAQ_Data()

        Dim i As Short

        With CentriDAQ_Data

            .Recording_Auto_SI = 600
            .Recording_Auto_F = "0"
            .Recording_Auto_U = "min"

            .Stabilization_SI = 0.01
            .Stabilization_F = "0.000"
            .Stabilization_U = "frac"
            .Stab_Duree_SI = 3600
            .Stab_Duree_F = "0"
            .Stab_Duree_U = "min"

            .Speed_SI = 0
            .Speed_F = "0"
            .Speed_U = "rpm"

            ' Godet_Nb starts at −1.
            .Godet_Nb = -1

            ' CentriVinci core holders report lengths and CentriDAQ ones report volumes, so the
            ' units follow; any other subcategory leaves X_U and dX_Cor_U as they were.
            Select Case GEN_Info.SousCategorie
                Case "CentriVinci"
                    .X_U = "cm"
                    .dX_Cor_U = "mm"
                Case "CentriDAQ"
                    .X_U = "cm3"
                    .dX_Cor_U = "mm3"
            End Select
            .Speed_Cor_U = "rpm"
            .Vol_U = "cm3"
            .Sat_U = "frac."
            .Pc_U = "bar"

            ' Every per-slot array has six entries, at indexes 0 to 5, which is what the open,
            ' save and graph loops index.
            ReDim .Godet_Active(0 To 5)
            ReDim .Xinit_Auto(0 To 5)
            ReDim .X_SI(0 To 5)
            ReDim .Xinit_SI(0 To 5)
            ReDim .Vol_SI(0 To 5)
            ReDim .Sat_SI(0 To 5)
            ReDim .Pc_SI(0 To 5)
            ReDim .Stab_Color(0 To 5)
            ReDim .X_F(0 To 5)
            ReDim .Xinit_F(0 To 5)
            ReDim .Sat_F(0 To 5)
            ReDim .Vol_F(0 To 5)
            ReDim .Pc_F(0 To 5)
            ReDim .File_CorShort(0 To 5)
            ' The correction tables start with one column per slot; CentriDAQ_Open_Data widens
            ' them only when a loaded vector is longer.
            ReDim .Speed_Cor_SI(0 To 5, 0 To 0)
            ReDim .dX_Cor_SI(0 To 5, 0 To 0)
            ReDim .Index_Cor(0 To 5)
            ReDim .Flag_Cor(0 To 5)
            ' Each slot starts active, with automatic initial X, zero values, "0.000" text and a
            ' red stability colour.
            For i = 0 To 5
                .Godet_Active(i) = True
                .Xinit_Auto(i) = True
                .X_SI(i) = 0
                .Xinit_SI(i) = 0
                .Vol_SI(i) = 0
                .Sat_SI(i) = 0
                .Pc_SI(i) = 0
                .Stab_Color(i) = Color.Red
                .X_F(i) = "0.000"
                .Xinit_F(i) = "0.000"
                .Sat_F(i) = "0.000"
                .Vol_F(i) = "0.000"
                .Pc_F(i) = "0.000"
            Next

            ' One step is defined at time 0, stored at index 1 to match the 1-based layout that
            ' CentriDAQ_Open_Data reads.
            .New_Step_Nb = 1
            ReDim .New_Step_Time(0 To 1)
            .New_Step_Time(1) = 0

            ' The corrected arrays start as separate copies of X_F and X_SI, so writing to one
            ' does not change the other.
            ReDim .X_Cor_F(0 To UBound(.X_F))
            Array.Copy(.X_F, .X_Cor_F, .X_F.Length)
            ReDim .X_Cor_SI(0 To UBound(.X_SI))
            Array.Copy(.X_SI, .X_Cor_SI, .X_SI.Length)

        End With

    End Sub

    ''' <summary>
    ''' Names, measures, units, display series, ConfigIndex, Gain and calibration fields are set
    ''' here. DAQ.NumberChannels keeps what it held; it stays 8 from
    ''' Default_CentriDAQ_DAQ.
    ''' </summary>
    Private Sub Default_CentriVinci_Channel()

        Dim i As Integer

        ReDim Channel(8)
        For i = 1 To 8
            With Channel(i)
                .ConfigIndex = i - 1
                .Gain = 1
                .BoardNb = 0
                .Record = False
                .Value_SI = 0
                .Value_F = "0.000"
                .Value_UnitFactor = 1
                .Value_Unit_Shift = 0
            End With
        Next

        For i = 1 To 6
            With Channel(i)
                .Name = "core holder " + CStr(i)
                ' Core holders here measure a length in mm, where Default_CentriDAQ_Channel
                ' measures a volume in cm3. The graph routines multiply by the tube cross-section
                ' for CentriVinci to turn this length into volume.
                .TypeMeasure = "length"
                .Value_U = "mm"
                .I_Data_Display = 67 + i
                .Actif = True
            End With
        Next
        With Channel(7)
            .Name = "Speed"
            .TypeMeasure = "speed"
            .Value_U = "rpm"
            .I_Data_Display = 67
            .Actif = True
        End With
        With Channel(8)
            .Name = "Temperature"
            .TypeMeasure = "temperature"
            .Value_U = "Celsius"
            .I_Data_Display = 102
            .Actif = False
        End With

        ' Unlike Default_CentriDAQ_Channel, no recount of active channels or iCTR update follows.
        Default_CentriDAQ_Calibration()

    End Sub

    Public Sub TPF_Calcul_GraphData_CentriDAQ_Pc_XY()

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer
        Dim Unit_X As Double
        Dim Unit_Y As Double
        Dim Unit_Xshift As Double
        Dim Unit_Yshift As Double
        Dim Min_X As Double
        Dim Max_X As Double
        Dim DY As Double
        Dim Factor_Conversion As Double
        Dim VConversion As Double
        Dim V As Double
        Dim Pc As Double
        Dim Message_Name As String = ""


        ' Any runtime error skips the failing statement and carries on, so a bad index leaves
        ' partial points rather than stopping the display.
        On Error Resume Next
        ' Indice is the shared graph number chosen elsewhere; 0 means no graph, and nothing is
        ' drawn.
        If Indice = 0 Then Exit Sub
        '   Values to be used
        k = Indice
        ' Graphs 86 to 91 map to slots 0 to 5. The raw reading comes from series Indice − 18 (68
        ' to 73), and the correction comes from Indice − 54 (32 to 37).
        l = Indice - 86

        ' The provisional graph data is cleared first, so every early exit below leaves an empty
        ' graph.
        GEN_Efface_GraphData_Prov()

        ' @NoTrans
        Message_Name = "error in unit factor - TPF_Calcul_GraphData_CentriDAQ_Pc_XY"
        With VAR_InfoGraph_XY(k)

            ' A unit factor of 1e-30 or less would make the division below meaningless, so the
            ' factor falls back to 1 after a message. Display values are SI / factor − shift; for
            ' example 3600 with factor 60 and shift 0 gives 60.
            If .UnitXFactor > 1.0E-30 Then
                Unit_X = .UnitXFactor
            Else
                MsgBox(Message_Name)
                Unit_X = 1

            End If
            If .UnitYFactor > 1.0E-30 Then
                Unit_Y = .UnitYFactor
            Else
                MsgBox(Message_Name)
                Unit_Y = 1

            End If
            Unit_Xshift = .UnitXshift
            Unit_Yshift = .UnitYshift

        End With

        ' The X range checked here comes from the speed series 67, because the points below pair
        ' each reading with the speed at the same index.
        With VAR_DisplayGraph_XY(k)
            'Exception if minmax is 1.10-15 (autoscale default value) then data depicted
            If .AutoX Then
                Min_X = VAR_EditPoints(68 - 1).LowerX_Values_SI
                Max_X = VAR_EditPoints(68 - 1).LargerX_Values_SI
                DY = Max_X - Min_X
            Else
                Min_X = .MinX_SI
                Max_X = .MaxX_SI
                DY = Max_X - Min_X
                If DY < 0.0000000001 Then
                    Min_X = VAR_EditPoints(68 - 1).LowerX_Values_SI
                    Max_X = VAR_EditPoints(68 - 1).LargerX_Values_SI
                    DY = Max_X - Min_X
                End If
            End If

            DY = Max_X - Min_X
            ' A range that is still empty after the fallback to the data range leaves the graph
            ' cleared.
            If DY < 0.000000000000000000000000000001 Then

                Exit Sub
            End If

            With GEN_GraphData_prov
                ' The point count comes from the speed series, so each slot series read below
                ' needs at least as many points.
                j = VAR_EditPoints(68 - 1).NbPoints
                .EditPoints_NbPoints = j
                If j = 0 Then Exit Sub

                ' The slot's flow, sample and fluids are copied into the global objects because
                ' PcCentri_Calcul_Parameters and DAQ_Centri_calcul_Pc read those globals; they
                ' stay set to this slot after the routine returns.
                TPF_Flow = TPF_Flow_CentriDAQ(l).Clone()
                Sample = Sample_CentriDAQ(l).Clone
                RefFluid = RefFluid_CentriDAQ(l).Clone
                NonRefFluid = NonRefFluid_CentriDAQ(l).Clone
                TPF_Fonctions.PcCentri_Calcul_Parameters(Message_Name)

                ReDim .EditPoints_Value(0 To 3, 0 To j)

                Select Case GEN_Info.SousCategorie
                    Case "CentriVinci"
                        ' For CentriVinci a length change becomes a pore-volume fraction through
                        ' the tube cross-section. With d = 0.01 and PoreVolume = 1e-5, the factor
                        ' is 7.854e-5 / 1e-5 ≈ 7.85, so a 0.02 change gives 0.157.
                        Factor_Conversion = Math.PI * TPF_Flow_CentriDAQ(l).Centri_TubeDiameter_SI ^ 2 / (4 * Sample_CentriDAQ(l).PoreVolume_SI)
                    Case "CentriDAQ"
                        Factor_Conversion = 1 / Sample_CentriDAQ(l).PoreVolume_SI
                End Select
                For i = 1 To j
                    ' The fraction is the raw reading minus the correction series and the slot's
                    ' initial X, scaled by the factor.
                    VConversion = Factor_Conversion * (VAR_EditPoints(Indice - 18).Values_SI(2, i) - VAR_EditPoints(Indice - 54).Values_SI(2, i) - CentriDAQ_Data.Xinit_SI(l))
                    Select Case TPF_Flow_CentriDAQ(l).DisplacementType
                        Case "drainage"
                            ' In drainage the fraction is taken from the initial saturation, and
                            ' in imbibition it is added; for example 1 − 0.157 = 0.843. Any other
                            ' type plots the bare fraction.
                            VConversion = TPF_Flow_CentriDAQ(l).SatInit_SI - VConversion
                        Case "imbibition"
                            VConversion = TPF_Flow_CentriDAQ(l).SatInit_SI + VConversion

                    End Select
                    ' Saturation goes on X and capillary pressure on Y, so this graph plots Pc
                    ' against saturation.
                    .EditPoints_Value(1, i) = VConversion / Unit_X - Unit_Xshift
                    V = VAR_EditPoints(68 - 1).Values_SI(2, i)
                    ' Pc at point i comes from the speed recorded at the same index in series 67.
                    DAQ_Centri_calcul_Pc(V, Pc)
                    .EditPoints_Value(2, i) = Pc / Unit_Y - Unit_Yshift
                    ' The third row is always 1 for every point, and column 0 is never filled.
                    .EditPoints_Value(3, i) = 1

                Next i
            End With
        End With

    End Sub

    Public Sub TPF_Calcul_GraphData_CentriDAQ_Sat_XY()

        'Sous programme permettant de calculer les coordonnées des points representant
        'la saturationau cours du temps.
        'Les coordonnées sont stockées dans vecteur GraphData

        'Variables locales: i: compteur
        '                   j: nombre de points
        '                   k:indice du graph
        '                   l: indice pour les fluid et passage bon cote du ntableau
        '                   Unit_X: Unit Factor pour X (temps)
        '                   Unit_Y: Unit Factor pour la saturation
        '                   Min_X,Max_X lower et larger values pour X
        '                   DY

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer
        Dim Unit_X As Double
        Dim Unit_Y As Double
        Dim Unit_Xshift As Double
        Dim Unit_Yshift As Double
        Dim Min_X As Double
        Dim Max_X As Double
        Dim DY As Double
        Dim Factor_Conversion As Double
        Dim VConversion As Double ' Sat_SI
        Dim Message_Name As String = ""

        'Initialisation variables  ====================================================
        On Error Resume Next
        If Indice = 0 Then Exit Sub
        '   Values to be used
        k = Indice
        ' Graphs 80 to 85 map to slots 0 to 5. The raw series is Indice − 12 (68 to 73) and the
        ' correction is Indice − 48 (32 to 37).
        l = Indice - 80

        GEN_Efface_GraphData_Prov()

        ' @NoTrans
        Message_Name = "error in unit factor - TPF_Calcul_GraphData_CentriDAQ_Sat_XY"
        With VAR_InfoGraph_XY(k)

            If .UnitXFactor > 1.0E-30 Then
                Unit_X = .UnitXFactor
            Else
                MsgBox(Message_Name)
                Unit_X = 1

            End If
            If .UnitYFactor > 1.0E-30 Then
                Unit_Y = .UnitYFactor
            Else
                MsgBox(Message_Name)
                Unit_Y = 1

            End If
            Unit_Xshift = .UnitXshift
            Unit_Yshift = .UnitYshift

        End With

        With VAR_DisplayGraph_XY(k)
            'Exception if minmax is 1.10-15 (autoscale default value) then data depicted
            If .AutoX Then
                ' The X range and the point count both come from the slot's raw series.
                Min_X = VAR_EditPoints(Indice - 12).LowerX_Values_SI
                Max_X = VAR_EditPoints(Indice - 12).LargerX_Values_SI
                DY = Max_X - Min_X
            Else
                Min_X = .MinX_SI
                Max_X = .MaxX_SI
                DY = Max_X - Min_X
                If DY < 0.0000000001 Then
                    Min_X = VAR_EditPoints(Indice - 12).LowerX_Values_SI
                    Max_X = VAR_EditPoints(Indice - 12).LargerX_Values_SI
                    DY = Max_X - Min_X
                End If
            End If

            DY = Max_X - Min_X
            If DY < 0.000000000000000000000000000001 Then
                Exit Sub
            End If

            ' Any other subcategory leaves Factor_Conversion at 0, so every point collapses to the initial
            ' saturation.
            Select Case GEN_Info.SousCategorie
                Case "CentriVinci"
                    Factor_Conversion = Math.PI * TPF_Flow_CentriDAQ(l).Centri_TubeDiameter_SI ^ 2 / (4 * Sample_CentriDAQ(l).PoreVolume_SI)
                Case "CentriDAQ"
                    Factor_Conversion = 1 / Sample_CentriDAQ(l).PoreVolume_SI
            End Select

            With GEN_GraphData_prov
                j = VAR_EditPoints(Indice - 12).NbPoints
                .EditPoints_NbPoints = j
                If j = 0 Then Exit Sub

                ReDim .EditPoints_Value(0 To 3, 0 To j)

                ' Saturation uses the same formula as the Pc graph, but it is plotted against the
                ' raw series' own X values.
                For i = 1 To j
                    ' calcul of saturation
                    VConversion = Factor_Conversion * (VAR_EditPoints(Indice - 12).Values_SI(2, i) - VAR_EditPoints(Indice - 48).Values_SI(2, i) - CentriDAQ_Data.Xinit_SI(l))
                    Select Case TPF_Flow_CentriDAQ(l).DisplacementType
                        Case "drainage"
                            VConversion = TPF_Flow_CentriDAQ(l).SatInit_SI - VConversion
                        Case "imbibition"
                            VConversion = TPF_Flow_CentriDAQ(l).SatInit_SI + VConversion

                    End Select

                    ' X coordinates
                    .EditPoints_Value(1, i) = VAR_EditPoints(Indice - 12).Values_SI(1, i) / Unit_X - Unit_Xshift
                    ' Saturation
                    .EditPoints_Value(2, i) = VConversion / Unit_Y - Unit_Yshift
                    ' Y2
                    .EditPoints_Value(3, i) = 1

                Next i
            End With
        End With

    End Sub

    Public Sub TPF_Calcul_GraphData_CentriDAQ_Speed_XY()

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer
        Dim Unit_X As Double
        Dim Unit_Y As Double
        Dim Unit_Xshift As Double
        Dim Unit_Yshift As Double
        Dim Min_X As Double
        Dim Max_X As Double
        Dim DY As Double
        Dim V As Double
        Dim Message_Name As String = ""

        On Error Resume Next
        If Indice = 0 Then Exit Sub
        k = Indice
        ' Graphs 68 to 73 give slot values 0 to 5 here, but the points are always drawn from speed
        ' series 67, whatever the slot.
        l = Indice - 68

        GEN_Efface_GraphData_Prov()

        ' @NoTrans
        Message_Name = "error in unit factor - TPF_Calcul_GraphData_CentriDAQ_Speed_XY"
        With VAR_InfoGraph_XY(k)

            If .UnitXFactor > 1.0E-30 Then
                Unit_X = .UnitXFactor
            Else
                MsgBox(Message_Name)
                Unit_X = 1
            End If
            If .UnitYFactor > 1.0E-30 Then
                Unit_Y = .UnitYFactor
            Else
                MsgBox(Message_Name)
                Unit_Y = 1
            End If
            Unit_Xshift = .UnitXshift
            Unit_Yshift = .UnitYshift

        End With

        With VAR_DisplayGraph_XY(k)
            'Exception if minmax is 1.10-15 (autoscale default value) then data depicted
            If .AutoX Then
                Min_X = VAR_EditPoints(Indice).LowerX_Values_SI
                Max_X = VAR_EditPoints(Indice).LargerX_Values_SI
                DY = Max_X - Min_X
            Else
                Min_X = .MinX_SI
                Max_X = .MaxX_SI
                DY = Max_X - Min_X
                If DY < 0.0000000001 Then
                    Min_X = VAR_EditPoints(Indice).LowerX_Values_SI
                    Max_X = VAR_EditPoints(Indice).LargerX_Values_SI
                    DY = Max_X - Min_X
                End If
            End If

            DY = Max_X - Min_X
            If DY < 0.000000000000000000000000000001 Then
                Exit Sub
            End If

            With GEN_GraphData_prov
                ' The count comes from series Indice while the values come from series 67, so
                ' series 67 needs at least j points.
                j = VAR_EditPoints(Indice).NbPoints
                .EditPoints_NbPoints = j
                If j = 0 Then Exit Sub

                ReDim .EditPoints_Value(0 To 3, 0 To j)
                For i = 1 To j
                    ' X coordinates
                    V = VAR_EditPoints(68 - 1).Values_SI(1, i)
                    ' Series 67's X values are read as OLE Automation dates, and X becomes whole
                    ' seconds elapsed since DAQ.Display_Temps_Zero; a point 0.5 day later gives
                    ' 43200.
                    V = DateDiff(DateInterval.Second, Date.FromOADate(DAQ.Display_Temps_Zero), Date.FromOADate(V))
                    .EditPoints_Value(1, i) = V / Unit_X - Unit_Xshift

                    ' Speed
                    V = VAR_EditPoints(68 - 1).Values_SI(2, i)
                    .EditPoints_Value(2, i) = V / Unit_Y - Unit_Yshift

                    ' Y2
                    .EditPoints_Value(3, i) = 1

                Next i
            End With
        End With

    End Sub


    Public Sub TPF_Calcul_GraphData_CentriDAQ_Vol_XY()

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer
        Dim Unit_X As Double
        Dim Unit_Y As Double
        Dim Unit_Xshift As Double
        Dim Unit_Yshift As Double
        Dim Min_X As Double
        Dim Max_X As Double
        Dim DY As Double
        Dim Factor_Conversion As Double
        Dim VConversion As Double
        Dim Message_Name As String = ""

        On Error Resume Next
        If Indice = 0 Then Exit Sub
        k = Indice
        ' Graphs 74 to 79 map to slots 0 to 5. The raw series is Indice − 6 (68 to 73) and the
        ' correction is Indice − 42 (32 to 37).
        l = Indice - 74

        GEN_Efface_GraphData_Prov()

        ' @NoTrans
        Message_Name = "error in unit factor - TPF_Calcul_GraphData_CentriDAQ_Vol_XY"
        With VAR_InfoGraph_XY(k)

            If .UnitXFactor > 1.0E-30 Then
                Unit_X = .UnitXFactor
            Else
                MsgBox(Message_Name)
                Unit_X = 1
            End If
            If .UnitYFactor > 1.0E-30 Then
                Unit_Y = .UnitYFactor
            Else
                MsgBox(Message_Name)
                Unit_Y = 1
            End If
            Unit_Xshift = .UnitXshift
            Unit_Yshift = .UnitYshift

        End With

        With VAR_DisplayGraph_XY(k)
            'Exception if minmax is 1.10-15 (autoscale default value) then data depicted
            If .AutoX Then
                Min_X = VAR_EditPoints(Indice - 6).LowerX_Values_SI
                Max_X = VAR_EditPoints(Indice - 6).LargerX_Values_SI
                DY = Max_X - Min_X
            Else
                Min_X = .MinX_SI
                Max_X = .MaxX_SI
                DY = Max_X - Min_X
                If DY < 0.0000000001 Then
                    Min_X = VAR_EditPoints(Indice - 6).LowerX_Values_SI
                    Max_X = VAR_EditPoints(Indice - 6).LargerX_Values_SI
                    DY = Max_X - Min_X
                End If
            End If

            DY = Max_X - Min_X
            If DY < 0.000000000000000000000000000001 Then
                Exit Sub
            End If

            Select Case GEN_Info.SousCategorie
                Case "CentriVinci"
                    ' For CentriVinci the length change is multiplied by the tube cross-section
                    ' π·d²/4, giving a volume; with d = 0.01 a change of 0.02 gives about
                    ' 1.571e-6. For CentriDAQ the readings are already volumes.
                    Factor_Conversion = Math.PI * TPF_Flow_CentriDAQ(l).Centri_TubeDiameter_SI ^ 2 / 4
                Case "CentriDAQ"
                    Factor_Conversion = 1
            End Select

            With GEN_GraphData_prov
                j = VAR_EditPoints(Indice - 6).NbPoints
                .EditPoints_NbPoints = j
                If j = 0 Then Exit Sub
                ReDim .EditPoints_Value(0 To 3, 0 To j)

                ' Volume is the raw reading minus the correction and initial X, times the factor,
                ' plotted against the raw series' X values.
                For i = 1 To j

                    ' calcul of volume
                    VConversion = Factor_Conversion * (VAR_EditPoints(Indice - 6).Values_SI(2, i) - VAR_EditPoints(Indice - 42).Values_SI(2, i) - CentriDAQ_Data.Xinit_SI(l))

                    ' X coordinates
                    .EditPoints_Value(1, i) = VAR_EditPoints(Indice - 6).Values_SI(1, i) / Unit_X - Unit_Xshift

                    ' Volume
                    .EditPoints_Value(2, i) = VConversion / Unit_Y - Unit_Yshift

                    ' Y2
                    .EditPoints_Value(3, i) = 1

                Next i
            End With
        End With

    End Sub


    Public Sub TPF_Calcul_GraphData_CentriDAQ_X_XY()

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer
        Dim Unit_X As Double
        Dim Unit_Y As Double
        Dim Unit_Xshift As Double
        Dim Unit_Yshift As Double
        Dim Min_X As Double
        Dim Max_X As Double
        Dim DY As Double
        Dim Message_Name As String = ""

        On Error Resume Next

        If Indice = 0 Then Exit Sub
        k = Indice
        ' Graphs 68 to 73 are the raw core holder series themselves, so the points are just those
        ' values rescaled into display units.
        l = Indice - 68

        GEN_Efface_GraphData_Prov()

        ' @NoTrans
        Message_Name = "error in unit factor - TPF_Calcul_GraphData_CentriDAQ_X_XY"
        With VAR_InfoGraph_XY(k)

            If .UnitXFactor > 1.0E-30 Then
                Unit_X = .UnitXFactor
            Else
                MsgBox(Message_Name)
                Unit_X = 1
            End If
            If .UnitYFactor > 1.0E-30 Then
                Unit_Y = .UnitYFactor
            Else
                MsgBox(Message_Name)
                Unit_Y = 1
            End If
            Unit_Xshift = .UnitXshift
            Unit_Yshift = .UnitYshift

        End With

        With VAR_DisplayGraph_XY(k)
            'Exception if minmax is 1.10-15 (autoscale default value) then data depicted
            If .AutoX Then
                Min_X = VAR_EditPoints(Indice).LowerX_Values_SI
                Max_X = VAR_EditPoints(Indice).LargerX_Values_SI
                DY = Max_X - Min_X
            Else
                Min_X = .MinX_SI
                Max_X = .MaxX_SI
                DY = Max_X - Min_X
                If DY < 0.0000000001 Then
                    Min_X = VAR_EditPoints(Indice).LowerX_Values_SI
                    Max_X = VAR_EditPoints(Indice).LargerX_Values_SI
                    DY = Max_X - Min_X
                End If
            End If

            DY = Max_X - Min_X
            If DY < 0.000000000000000000000000000001 Then
                Exit Sub
            End If

            With GEN_GraphData_prov
                j = VAR_EditPoints(Indice).NbPoints
                .EditPoints_NbPoints = j
                If j = 0 Then Exit Sub
                ReDim .EditPoints_Value(0 To 3, 0 To j)
                ' No correction or conversion is applied here; only the unit factor and shift are.
                For i = 1 To j
                    ' X coordinates
                    .EditPoints_Value(1, i) = VAR_EditPoints(Indice).Values_SI(1, i) / Unit_X - Unit_Xshift
                    ' Valeur de y
                    .EditPoints_Value(2, i) = VAR_EditPoints(Indice).Values_SI(2, i) / Unit_Y - Unit_Yshift
                    ' Y2
                    .EditPoints_Value(3, i) = 1
                Next i
            End With
        End With


    End Sub


    Public Sub TPF_Calcul_GraphData_CentriDAQ_X_Cor_XY()

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer
        Dim Unit_X As Double
        Dim Unit_Y As Double
        Dim Unit_Xshift As Double
        Dim Unit_Yshift As Double
        Dim Min_X As Double
        Dim Max_X As Double
        Dim DY As Double
        Dim VConversion As Double
        Dim Message_Name As String = ""

        'Initialisation variables  ====================================================
        On Error Resume Next
        If Indice = 0 Then Exit Sub
        '   Values to be used
        k = Indice
        ' Graphs 32 to 37 map to slots 0 to 5 and are paired with raw series Indice + 36 (68 to
        ' 73).
        l = Indice - 32

        GEN_Efface_GraphData_Prov()

        ' @NoTrans
        Message_Name = "error in unit factor - TPF_Calcul_GraphData_CentriDAQ_X_Cor_XY"
        With VAR_InfoGraph_XY(k)

            If .UnitXFactor > 1.0E-30 Then
                Unit_X = .UnitXFactor
            Else
                MsgBox(Message_Name)
                Unit_X = 1

            End If
            If .UnitYFactor > 1.0E-30 Then
                Unit_Y = .UnitYFactor
            Else
                MsgBox(Message_Name)
                Unit_Y = 1

            End If
            Unit_Xshift = .UnitXshift
            Unit_Yshift = .UnitYshift

        End With

        'Traitement des Data ==========================================================
        With VAR_DisplayGraph_XY(k)
            'Exception if minmax is 1.10-15 (autoscale default value) then data depicted
            If .AutoX Then
                ' In the auto case DY is not set here; it is computed from Min_X and Max_X just
                ' below.
                Min_X = VAR_EditPoints(Indice).LowerX_Values_SI
                Max_X = VAR_EditPoints(Indice).LargerX_Values_SI
            Else
                Min_X = .MinX_SI
                Max_X = .MaxX_SI
                DY = Max_X - Min_X
                If DY < 0.0000000001 Then
                    Min_X = VAR_EditPoints(Indice).LowerX_Values_SI
                    Max_X = VAR_EditPoints(Indice).LargerX_Values_SI
                End If
            End If

            DY = Max_X - Min_X
            If DY < 0.000000000000000000000000000001 Then
                Exit Sub
            End If

            With GEN_GraphData_prov
                j = VAR_EditPoints(Indice).NbPoints
                .EditPoints_NbPoints = j
                If j = 0 Then Exit Sub

                ' The upper bounds of the point dimension of the two series are compared, because
                ' the loop reads index i from both.
                Dim UB1 As Integer = VAR_EditPoints(Indice).Values_SI.GetUpperBound(1)
                Dim UB2 As Integer = VAR_EditPoints(Indice + 36).Values_SI.GetUpperBound(1)

                If UB2 <> UB1 Then
                    If UB1 > UB2 Then
                        ' When the bounds differ, the stored point count of the correction series
                        ' is lowered to the smaller bound, and this change persists. Worked case:
                        ' bounds 120 and 100 give NbPoints = 100.
                        VAR_EditPoints(Indice).NbPoints = UB2
                        j = VAR_EditPoints(Indice).NbPoints
                        .EditPoints_NbPoints = j
                    Else
                        VAR_EditPoints(Indice).NbPoints = UB1
                        j = VAR_EditPoints(Indice).NbPoints
                        .EditPoints_NbPoints = j
                    End If
                End If

                ReDim .EditPoints_Value(0 To 3, 0 To j)

                ' Each point plots the raw reading minus this graph's own series and the slot's
                ' initial X, against this series' X values.
                For i = 1 To j

                    ' corrected X
                    VConversion = VAR_EditPoints(Indice + 36).Values_SI(2, i) - VAR_EditPoints(Indice).Values_SI(2, i) - CentriDAQ_Data.Xinit_SI(l)
                    ' X coordinates
                    .EditPoints_Value(1, i) = VAR_EditPoints(Indice).Values_SI(1, i) / Unit_X - Unit_Xshift
                    ' Valeur de y
                    .EditPoints_Value(2, i) = VConversion / Unit_Y - Unit_Yshift
                    ' Y2
                    .EditPoints_Value(3, i) = 1

                Next i
            End With
        End With

    End Sub

    ' ==================================================================================================================
    '   Basic Structure for centrifuge
    ' ==================================================================================================================

    Public Structure CentriDAQ_Data_Def

        Implements ICloneable

        ''' <summary>
        ''' Most settings come as _SI, _F and _U fields; CentriDAQ_Save_Data writes some _SI values
        ''' and all _F and _U values.
        ''' </summary>
        Public Recording_Auto_SI As Double
        Public Recording_Auto_F As String
        Public Recording_Auto_U As String

        Public Last_Recording_SI As Double
        Public Stabilization_SI As Double
        Public Stabilization_F As String
        Public Stabilization_U As String

        Public Stab_Duree_SI As Double
        Public Stab_Duree_F As String
        Public Stab_Duree_U As String

        ''' <summary>
        ''' Godet_Nb starts at −1 in Default_CentriDAQ_Data.
        ''' </summary>
        Public Godet_Nb As Integer
        Public Godet_Active() As Boolean

        Public Speed_SI As Double
        Public Speed_F As String
        Public Speed_U As String

        Public Xinit_Auto() As Boolean
        Public Xinit_SI() As Double
        Public Xinit_F() As String
        Public X_SI() As Double
        Public X_F() As String
        Public X_U As String
        Public X_Cor_SI() As Double
        Public X_Cor_F() As String

        Public Vol_SI() As Double
        Public Vol_F() As String
        Public Vol_U As String

        Public Sat_SI() As Double
        Public Sat_F() As String
        Public Sat_U As String

        Public Pc_SI() As Double
        Public Pc_F() As String
        Public Pc_U As String

        Public Stab_Color() As System.Drawing.Color

        ''' <summary>
        ''' Times are stored from index 1 to New_Step_Nb, and index 0 is unused.
        ''' </summary>
        Public New_Step_Nb As Integer
        Public New_Step_Time() As Double

        Public Dir_Cor As String
        Public File_CorShort() As String
        ''' <summary>
        ''' There is one row per slot and one column per stored value; all rows share the width of
        ''' the longest loaded vector, and shorter rows are padded with zeros.
        ''' </summary>
        Public Speed_Cor_SI(,) As Double
        Public Speed_Cor_U As String
        Public dX_Cor_SI(,) As Double
        Public dX_Cor_U As String

        Public Index_Cor() As Integer
        ''' <summary>
        ''' A True entry marks a slot whose correction vectors were loaded, and only those rows are
        ''' saved.
        ''' </summary>
        Public Flag_Cor() As Boolean
        ''' <summary>
        ''' Builds a new default instance and copies every public field that is not Nothing; fields
        ''' that are Nothing stay Nothing in the copy.
        ''' </summary>
        Public Function Clone() As Object Implements ICloneable.Clone
            ' The copy is held as a boxed ValueType so that FieldInfo.SetValue changes this one
            ' box; on an unboxed structure variable, each SetValue would change a temporary boxed
            ' copy and the results would be lost.
            Dim newCopy As ValueType = DirectCast(Activator.CreateInstance(Me.[GetType]()), ValueType)
            For Each Field As Reflection.FieldInfo In Me.[GetType]().GetFields()
                ' Copies the value from the current object to the new object, now with all fields set to their default values.
                If Not Field.GetValue(Me) Is Nothing Then
                    ' Primitive values are copied directly, and the rest go through their own
                    ' Clone. Arrays therefore become new arrays with copied elements, and strings,
                    ' which are immutable, keep the same instance.
                    newCopy.GetType().GetField(Field.Name).SetValue(newCopy, If(Field.FieldType.IsPrimitive, Field.GetValue(Me), Field.GetValue(Me).Clone))
                End If
            Next

            ' The boxed copy is returned as Object, so callers assign it back to the structure
            ' type.
            Return newCopy

        End Function
    End Structure
End Module
