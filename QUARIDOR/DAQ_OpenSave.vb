' Loads and saves an acquisition project: global parameters, per-channel settings, indicator
' boxes, an optional setup panel, recorded data series, graphs and annotations. DAQopen_Open and
' DAQSave_Save drive the work and visit these sections in the same order. Reading goes through
' GetFile_Balise, which sets Navigation.SuccesGetData, and then GetData_Balise on keys built as
' section label, a dot, and field name. Writing goes through loWriteLine on file number 1 with the
' same keys. DAQopen_ASCII_BackUp instead rebuilds channels and points from a tab-separated text
' export. The module-level I, J, balise and a are scratch state that every routine reuses.
Option Compare Text
Option Strict Off
Option Explicit On

Module DAQ_OpenSave

#Region "DECLARATION"
  '*******************************************************************************************
  '* DECLARATION
  '*******************************************************************************************
  Private I As Integer, J As Integer, Nb_Channel_Read As Integer
  ''' <summary>
  ''' c is never assigned in this module. Every loWriteLine call passes it unchanged as the last
  ''' argument, and each section header line also passes it as the value.
  ''' </summary>
  Private c As Object
  ''' <summary>
  ''' a holds the key string handed to GetData_Balise. DAQopen_ASCII_BackUp reuses it to hold the
  ''' recording start as an OLE Automation date number.
  ''' </summary>
  Private a As Object
  ''' <summary>
  ''' balise holds the current section label, such as "Channel_3" or "LED_3". Each field key is
  ''' built by appending a dot and the field name to it.
  ''' </summary>
  Private balise As String


#End Region

  ''' <summary>
  ''' Maps between a stored gain index and the gain code kept in Channel.Gain, in either direction.
  ''' Indices 1, 2 and 3 give codes 0, 14 and 4, and any other index gives 1. The reverse maps 0, 14
  ''' and 4 to 1, 2 and 3, and anything else to 0. Code 1 saves as index 0, and index 0 loads back
  ''' as code 1, so every code round-trips. Any Sens other than "IndexToGain" runs the reverse
  ''' direction, and Option Compare Text makes that test ignore case.
  ''' </summary>
  Private Function DAQ_Gain(ByRef loGainIndex As Integer, ByRef Sens As String) As Integer
    '*******************************************************************************************
    '* Converts the Gain Index Code to the gain value
    '* if Gain="GainToIndex" then the variable loGainIndex should be a Gain 
    '*   and the function returns a gain index
    '* if Gain="IndexToGain" then the variable loGainIndex should be a Gain Index
    '*   and the function returns a gain
    '*******************************************************************************************
    If Sens = "IndexToGain" Then
      Select Case loGainIndex
        Case 1
          DAQ_Gain = 0
        Case 2
          DAQ_Gain = 14
        Case 3
          DAQ_Gain = 4
        Case Else
          DAQ_Gain = 1
      End Select
    Else
      Select Case loGainIndex
        Case 0
          DAQ_Gain = 1
        Case 14
          DAQ_Gain = 2
        Case 4
          DAQ_Gain = 3
        Case Else
          DAQ_Gain = 0
      End Select
    End If
  End Function

  ''' <summary>
  ''' Rebuilds channels, units, start time, recorded points and annotations from a tab-separated
  ''' backup. The file is split on vbCr, and sections are found by searching for labels in order:
  ''' "Number of channels", the channel rows, "Quaridor index", "units", "date", then the data rows.
  ''' With Option Compare Text the label searches ignore case.
  ''' </summary>
  Public Sub DAQopen_ASCII_BackUp()
    '*******************************************************************************************
    '* Convert ASCII File to Data
    '*******************************************************************************************
    On Error Resume Next
    ' Under On Error Resume Next a failing statement is skipped and parsing goes on with the next
    ' one. A field that will not parse therefore leaves its target with the value it held before.
    Dim loFileHandle As Short, NbLines As Integer
    Dim indexTime As Integer, index_channel As Integer, I_DataPoints As Integer
    Dim ligne() As String, Temps_zero As Double, Decalage_Temps As Double
    ' iQuaridor(k) is the slot in VAR_DataPoints that data column k fills. Element 0 stays unused.
    Dim iQuaridor() As Integer
    ' X_SI(k) receives Factor_Unit for column k. CAL_a(k) receives Shift_Unit, which is added to
    ' the raw value before X_SI(k) multiplies it.
    Dim X_SI() As Double, CAL_a() As Double
    Dim Value_U() As Double
    Dim Champs() As String


    '********************************************************************************
    '*
    '********************************************************************************
    loFileHandle = FreeFile()
    ' The whole file is read into one string and kept in Navigation.Stack_ASCII_BackUp_File. The
    ' last-line check further down can replace that string with a trimmed copy.
    FileOpen(loFileHandle, GEN_Info.FileGetData, OpenMode.Input)
    Navigation.Stack_ASCII_BackUp_File = InputString(loFileHandle, LOF(loFileHandle))
    FileClose(loFileHandle)

    '********************************************************************************
    ' Trace information
    '********************************************************************************
    ligne = Split(Navigation.Stack_ASCII_BackUp_File, vbCr)

    DAQ.Filename = GEN_Info.FileGetData

    ' get number of channels first
    For NbLines = 0 To UBound(ligne)
      ' The label search ignores case through Option Compare Text. NbLines is left on the label
      ' line, and the channel rows below are counted from it.
      If InStr(ligne(NbLines), "Number of channels") > 0 Then
        Champs = Split(ligne(NbLines), vbTab)
        ' Field 1 of the label line holds the number of channel rows that follow.
        DAQ.NumberChannels = CInt(Champs(1))
        Exit For
      End If
    Next

    ' each channel information
    For indexTime = 1 To DAQ.NumberChannels            ' dimension index_channel in readlines
      Champs = Split(ligne(NbLines + 1 + indexTime), vbTab)
      ' Field 0 is the channel number, so each row fills the slot it names, whatever its position.
      ' Channels that no row lists keep the state they already had.
      With Channel(CShort(Champs(0)))
        .Actif = True
        .ConfigIndex = Champs(1)
        ' The range text is turned into the same gain codes that DAQ_Gain produces from indices 1,
        ' 2 and 3. Unrecognised text gives code 1.
        Select Case Champs(2)
          Case "-5/+5V" : .Gain = 0
          Case "-2/+2V" : .Gain = 14
          Case "-1/+1V" : .Gain = 4
          Case Else : .Gain = 1
        End Select
        .Name = Champs(3)
        .TypeMeasure = Champs(4)
        .Cal_a = Double.Parse(Champs(5))
        .Cal_b = Double.Parse(Champs(6))
        .Cal_Unit = Champs(7)
        ' The display unit starts out equal to the calibration unit. For recorded channels, the
        ' units line read below overrides it.
        .Value_U = .Cal_Unit
        ' The SI coefficients scale a and b by the factor Factor_Unit returns for this measure
        ' type and unit. For example, a factor of 0.001 turns a = 2500 into 2.5.
        .Cal_a_SI = .Cal_a * Factor_Unit(.TypeMeasure, .Cal_Unit)
        .Cal_b_SI = .Cal_b * Factor_Unit(.TypeMeasure, .Cal_Unit)
        ' Record arrives as text from field 8 and is converted by late binding under Option Strict
        ' Off. It decides below whether the channel takes a column on the units line.
        .Record = Champs(8)
      End With
    Next

    '********************************************************************************
    'Get Quaridor Index
    '********************************************************************************
    NbLines = NbLines + 1 + DAQ.NumberChannels
    ' The search resumes on the last channel row, so a label inside the channel section above
    ' cannot be matched.
    For NbLines = NbLines To UBound(ligne)
      If InStr(ligne(NbLines), "Quaridor index") > 0 Then Exit For
    Next

    Champs = Split(ligne(NbLines), vbTab)
    ' The first three fields come before the slot numbers, and the arrays are sized to one element
    ' per remaining field. Example: fields "label", "", "x", "12", "13" give arrays 0..2, with
    ' iQuaridor(1) = 12 and iQuaridor(2) = 13.
    ReDim iQuaridor(UBound(Champs) - 2), X_SI(UBound(Champs) - 2), CAL_a(UBound(Champs) - 2)
    For indexTime = 1 To UBound(Champs) - 2
      ' Slot numbers are parsed as Double and then converted to Integer, so a value written as
      ' "12.0" is accepted.
      iQuaridor(indexTime) = CInt(Double.Parse(Champs(2 + indexTime)))
    Next

    '********************************************************************************
    ' GET Time factor
    '********************************************************************************
    For NbLines = NbLines + 1 To UBound(ligne)
      ' On the units line, field 2 holds the time unit and fields 3 onward hold the unit of each
      ' data column, in the same order as the slot numbers.
      If InStr(ligne(NbLines), "units") > 0 Then Exit For
    Next
    Champs = Split(ligne(NbLines), vbTab)
    DAQ.Period_Record_U = Champs(2)
    ' Each stored time becomes Temps_zero * (raw + Decalage_Temps). With a factor of 60 and a
    ' shift of 0, a raw 2.5 gives 150.
    Temps_zero = Factor_Time(DAQ.Period_Record_U)
    Decalage_Temps = Shift_Time(DAQ.Period_Record_U)
    ' lecture compatible V5.30
    indexTime = 3

    ' indexTime is reused here as the field cursor on the units line. It starts at field 3, the
    ' first data column, so element indexTime - 2 starts at 1.
    With DAQ
      '********************************************************************************
      'Get Number of display points
      '********************************************************************************
      For index_channel = 1 To .Total_NumberChannels

        ' Only active, recorded channels consume a units column, in ascending channel order.
        ' X_SI(k) and CAL_a(k) therefore pair with iQuaridor(k) by column position. Example: if
        ' channels 2 and 5 are recorded, columns 3 and 4 fill elements 1 and 2.
        With Channel(index_channel)
          ' Inactive channels are left untouched. Active channels that are not recorded still get
          ' graph units, taken from their calibration unit.
          If .Actif Then
            If .Record Then
              ' Only recorded channels consume a units field, so the cursor and the X_SI and CAL_a
              ' element number advance only inside this test.
              .Value_U = Champs(indexTime)
              X_SI(indexTime - 2) = Factor_Unit(.TypeMeasure, .Value_U)
              CAL_a(indexTime - 2) = Shift_Unit(.TypeMeasure, .Value_U)
              indexTime = indexTime + 1
            End If
            ' The display graph entry receives the channel's unit text, factor and shift. Setting
            ' GraphDefault to False makes DAQSave_Save write this graph out.
            VAR_InfoGraph_XY(.I_Data_Display).UnitY = .Value_U
            VAR_InfoGraph_XY(.I_Data_Display).UnitYFactor = Factor_Unit(.TypeMeasure, .Value_U)
            VAR_InfoGraph_XY(.I_Data_Display).UnitYshift = Shift_Unit(.TypeMeasure, .Value_U)
            VAR_InfoGraph_XY(.I_Data_Display).CaptionY = .TypeMeasure
            VAR_InfoGraph_XY(.I_Data_Display).UnitY_type = .TypeMeasure
            VAR_InfoGraph_XY(.I_Data_Display).GraphDefault = False
            ' The record graph entry receives a clone of the display entry, so both carry the same
            ' units and captions.
            VAR_InfoGraph_XY(.I_Data_Record) = VAR_InfoGraph_XY(.I_Data_Display).Clone
            ' The indicator box for this channel shows the channel name.
            VAR_DisplayLED(index_channel).Caption = .Name
          End If
        End With
      Next

      '****************************************************************************
      ' Get date information
      '***************************************************************************
      For NbLines = NbLines + 1 To UBound(ligne)
        ' The search continues from the units line. The line after the "date" label is then read
        ' for the start time.
        If InStr(ligne(NbLines), "date") > 0 Then Exit For
      Next
      ' The line after the "date" label holds the date in field 0 and the time in field 1, written
      ' in the current culture and joined here with a space, and elapsed seconds in field 2.
      Champs = Split(ligne(NbLines + 1), vbTab)
      GEN_Info.Date_Temps_Zero = DateTime.Parse(Champs(0) & " " & Champs(1))
      ' Subtracting the elapsed seconds, converted to days, gives the recording start. A value of
      ' 7200 in field 2 moves the start back by 7200 / 86400 = 0.0833 of a day.
      a = GEN_Info.Date_Temps_Zero.ToOADate - Double.Parse(Champs(2)) / 3600 / 24

      '******************************************************************************
      ' Get Trailing time information
      '******************************************************************************
      GEN_Info.Date_Temps_Zero = DateTime.FromOADate(CDbl(a))
      ' Record_Temps_Zero holds that start in seconds counted from the OLE Automation date origin.
      ' This is the same seconds scale into which DAQopen_DAQ converts day-based values.
      .Record_Temps_Zero = CDbl(a) * 3600 * 24

      ' A last line with too few fields, or ending in a non-numeric field, is removed from both
      ' ligne and the stored file text, so the data loop never reads it. The minimum is field 2
      ' plus one field per channel.
      Champs = Split(ligne(UBound(ligne)), vbTab)
      ' double check that last line is a correct one
      If UBound(Champs) < 2 + .NumberChannels Then
        ReDim Preserve ligne(UBound(ligne) - 1)
        Navigation.Stack_ASCII_BackUp_File = Join(ligne, vbCr)
      Else
        ' second check
        If Not loIsNumeric(Champs(UBound(Champs))) Then
          ReDim Preserve ligne(UBound(ligne) - 1)
          Navigation.Stack_ASCII_BackUp_File = Join(ligne, vbCr)
        End If
      End If

      ' The annotation arrays are reset to hold element 1. New annotations are placed at Anot.Nb +
      ' 1, counting on from whatever Anot.Nb already holds.
      ReDim Anot.X_SI(1)
      ReDim Anot.Text(1)
      ReDim Anot.Ipt(1)
      ' The loop starts on the date value line. That line has only fields 0..2, so the field-count
      ' test below skips it.
      For NbLines = NbLines + 1 To UBound(ligne)
        Champs = Split(ligne(NbLines), vbTab)

        ' Rows with three fields or fewer are ignored, which also covers blank lines left after
        ' splitting on vbCr.
        If UBound(Champs) > 2 Then
          For index_channel = 1 To UBound(iQuaridor)
            With VAR_DataPoints(iQuaridor(index_channel))
              ' Every listed series gets one point per row, so all series share the same point
              ' count and the same times.
              .NbPoints = .NbPoints + 1
              ' Only the last dimension grows, which is the only dimension ReDim Preserve can
              ' change. Row index 0 of Values_SI is never filled.
              ReDim Preserve .Values_SI(3, .NbPoints)
              ' Row 1 of Values_SI holds the time, row 2 the value as X_SI * (raw + CAL_a), and
              ' row 3 a constant 1. Example: a factor of 1000 and a shift of 0 turn a raw 0.25
              ' into 250.
              .Values_SI(1, .NbPoints) = Temps_zero * (Double.Parse(Champs(2)) + Decalage_Temps)
              .Values_SI(2, .NbPoints) = X_SI(index_channel) * (Double.Parse(Champs(2 + index_channel)) + CAL_a(index_channel))
              .Values_SI(3, .NbPoints) = 1
            End With
          Next index_channel

          ' After the loop, index_channel is UBound(iQuaridor) + 1. The test therefore holds when
          ' a field exists beyond the data columns, and that last field is the annotation text.
          ' Example: with 3 data columns in fields 3..5, a field 6 is an annotation.
          If UBound(Champs) > 1 + index_channel Then
            Anot.Nb = Anot.Nb + 1
            ReDim Preserve Anot.X_SI(Anot.Nb), Anot.Text(Anot.Nb), Anot.Ipt(Anot.Nb)
            Anot.X_SI(Anot.Nb) = Temps_zero * (Double.Parse(Champs(2)) + Decalage_Temps)
            Anot.Text(Anot.Nb) = Champs(UBound(Champs))
            ' Ipt ties the annotation to the point just added, using the first series' count.
            ' Because all series grow together, that count is the same for each of them.
            Anot.Ipt(Anot.Nb) = VAR_DataPoints(iQuaridor(1)).NbPoints
          End If
        End If
      Next NbLines

      '********************************************************************************
      ' Number loop display
      '********************************************************************************
      If VAR_DataPoints(iQuaridor(1)).NbPoints > 0 Then
        ' The record count and last record time come from the first series. Record_PremierPassage
        ' is True only when that last time is 0.
        .Record_Nb = VAR_DataPoints(iQuaridor(1)).NbPoints
        .RecordTime_SI = VAR_DataPoints(iQuaridor(1)).Values_SI(1, .Record_Nb)
        .Record_PremierPassage = (.RecordTime_SI = 0)
      End If

      '********************************************************************************
      ' Get Annotation function
      '********************************************************************************
      If Anot.Nb <= 1 Then
        ' A lone annotation with empty text counts as none. When Anot.Nb is already 0, Text(1) is
        ' the blank slot from the ReDim above, and the count stays 0.
        If Anot.Text(1) = vbNullString Then
          Anot.Nb = 0
        End If
      End If
    End With

  End Sub


  ''' <summary>
  ''' Reads each channel's fields from sections mot_1 up to mot_Total_NumberChannels, stopping at
  ''' the first section GetFile_Balise cannot find. Nb_Channel_Read is left as the number of the
  ''' last section read. DAQopen_Open uses that count to shift data and graph slots when the file
  ''' holds fewer channels than the current setup.
  ''' </summary>
  Public Sub DAQopen_Channel(ByRef Channel() As DAQ_Channel, ByRef mot As String)
    '*******************************************************************************************
    '* Open channel parameters
    '*******************************************************************************************

    Dim loGainIndex As Integer

    ' DAQ.iCTR restarts as a single element holding 0. Qualifying channel numbers are appended
    ' after that placeholder.
    DAQ.iCTR = New Integer() {0}
    Nb_Channel_Read = 0
    For I = 1 To DAQ.Total_NumberChannels
      With Channel(I)

        '*************************************************************************************
        'Builds defaults settings 
        '*************************************************************************************
        balise = mot & "_" & I
        GetFile_Balise(balise)
        ' Leaving here keeps the remaining channels at their current values.
        If Not Navigation.SuccesGetData Then Exit Sub
        Nb_Channel_Read = I

        '******************************************************************************************
        'Get DAQ parameters
        '******************************************************************************************
        a = balise & ".Actif"
        GetData_Balise(a, .Actif)
        a = balise & ".ConfigIndex"
        GetData_Balise(a, .ConfigIndex)

        'some problem with previous save for Keithley
        ' When Keithley is second board
        If .Actif And .ConfigIndex = 8 Then
          ' An active channel with ConfigIndex 8 has its number appended to iCTR. For example,
          ' channels 3 and 12 give {0, 3, 12}.
          J = UBound(DAQ.iCTR)
          ReDim Preserve DAQ.iCTR(J + 1)
          DAQ.iCTR(J + 1) = I
        End If
        '
        J = 0
        ' J is zeroed first so that the ConfigIndex branch's value is not carried over. Index 0
        ' maps to gain code 1.
        a = balise & ".GainIndex"
        GetData_Balise(a, J)
        .Gain = DAQ_Gain(J, "IndexToGain")
        a = balise & ".Record"
        GetData_Balise(a, .Record)


        '******************************************************************************************
        'Get Instrument information
        '******************************************************************************************
        a = balise & ".Name"
        GetData_Balise(a, .Name)
        a = balise & ".TypeMeasure"
        GetData_Balise(a, .TypeMeasure)

        '******************************************************************************************
        'Units
        '******************************************************************************************
        a = balise & ".Value_F"
        GetData_Balise(a, .Value_F)
        a = balise & ".Value_U"
        GetData_Balise(a, .Value_U)
        a = balise & ".Value_UnitFactor"
        GetData_Balise(a, .Value_UnitFactor)
        a = balise & ".Value_Unit_Shift"
        GetData_Balise(a, .Value_Unit_Shift)

        '******************************************************************************************
        'calibration
        '******************************************************************************************
        a = balise & ".Cal_Unit"
        GetData_Balise(a, .Cal_Unit)
        a = balise & ".Cal_a"
        GetData_Balise(a, .Cal_a)
        a = balise & ".Cal_a_F"
        GetData_Balise(a, .Cal_a_F)
        a = balise & ".Cal_b"
        GetData_Balise(a, .Cal_b)
        a = balise & ".Cal_b_F"
        GetData_Balise(a, .Cal_b_F)
        a = balise & ".Cal_a_SI"
        GetData_Balise(a, .Cal_a_SI)
        a = balise & ".Cal_b_SI"
        GetData_Balise(a, .Cal_b_SI)

        '******************************************************************************************
        'Get calibration parameters
        '******************************************************************************************
        a = balise & ".BoardNb"
        GetData_Balise(a, .BoardNb)

        ' The two elements of Cal_MinMax and of Cal_MinMax_F are stored under keys ending in _0
        ' and _1. J is the shared module counter.
        For J = 0 To 1
          a = balise & ".Cal_MinMax_" & J : GetData_Balise(a, .Cal_MinMax(J))
          a = balise & ".Cal_MinMax_F_" & J : GetData_Balise(a, .Cal_MinMax_F(J))
        Next J

      End With
    Next I
  End Sub

  ''' <summary>
  ''' Loads the global acquisition parameters. It tries the older section label first and falls back
  ''' to "DAQ_param", the label DAQSave_DAQ writes. When neither section is found, no DAQ field
  ''' changes here.
  ''' </summary>
  Public Sub DAQopen_DAQ()
    '*******************************************************************************
    '* Open file for measurement parameters
    '*******************************************************************************

    '*******************************************************************************
    'Case of Centrivinci or DAQ acquisition : compatibility with old systeme
    '*******************************************************************************
    balise = "CentriVinci_DAQ"
    GetFile_Balise(balise)
    If Not Navigation.SuccesGetData Then
      balise = "DAQ_param"
      GetFile_Balise(balise)
    End If
    If Navigation.SuccesGetData Then
      '*******************************************************************************
      'main variables 
      '*******************************************************************************
      a = balise & ".DAQ_AverageNb" : GetData_Balise(a, DAQ.DAQ_AverageNb)

      a = balise & ".NumberChannels" : GetData_Balise(a, DAQ.NumberChannels)
      a = balise & ".NumberBoards" : GetData_Balise(a, DAQ.NumberBoards)
      a = balise & ".Total_NumberChannels" : GetData_Balise(a, DAQ.Total_NumberChannels)

      ' The nine index vectors are read under the same keys DAQSave_DAQ writes. That routine
      ' writes a vector only when its element 0 is nonzero.
      Open_Vect_Int_As_String(DAQ.DAQ_indice_Forms, balise & ".DAQ_indice_Forms")
      Open_Vect_Int_As_String(DAQ.DAQ_indice_Graph, balise & ".DAQ_indice_Graph")
      Open_Vect_Int_As_String(DAQ.DAQ_indice_LED, balise & ".DAQ_indice_LED")
      Open_Vect_Int_As_String(DAQ.INT_indice_Forms, balise & ".INT_indice_Forms")
      Open_Vect_Int_As_String(DAQ.INT_indice_Graph, balise & ".INT_indice_Graph")
      Open_Vect_Int_As_String(DAQ.INT_indice_LED, balise & ".INT_indice_LED")
      Open_Vect_Int_As_String(DAQ.OFF_indice_Forms, balise & ".off_indice_Forms")
      Open_Vect_Int_As_String(DAQ.OFF_indice_Graph, balise & ".off_indice_Graph")
      Open_Vect_Int_As_String(DAQ.OFF_indice_LED, balise & ".off_indice_LED")

      '******************************************************************************************
      ' Parameters
      '******************************************************************************************

      a = balise & ".Period_average_U" : GetData_Balise(a, DAQ.Period_Average_U)
      a = balise & ".Period_average_SI" : GetData_Balise(a, DAQ.Period_Average_SI)
      a = balise & ".Period_average_F" : GetData_Balise(a, DAQ.Period_Average_F)
      a = balise & ".Period_Average_On" : GetData_Balise(a, DAQ.Period_Average_On)
      a = balise & ".Period_CTR_DAQ" : GetData_Balise(a, DAQ.Period_CTR_DAQ)
      a = balise & ".Period_Display_U" : GetData_Balise(a, DAQ.Period_Display_U)
      a = balise & ".Period_Display_SI" : GetData_Balise(a, DAQ.Period_Display_SI)
      a = balise & ".Period_Display_F" : GetData_Balise(a, DAQ.Period_Display_F)
      a = balise & ".Period_actual_F" : GetData_Balise(a, DAQ.Period_actual_F)
      a = balise & ".Period_Record_U" : GetData_Balise(a, DAQ.Period_Record_U)
      a = balise & ".Period_Record_SI" : GetData_Balise(a, DAQ.Period_Record_SI)
      a = balise & ".Period_Record_F" : GetData_Balise(a, DAQ.Period_Record_F)

      ' There are three record period groups, with keys suffixed _0 to _2.
      For I = 0 To 2
        a = balise & ".Record_Period_SI_" & I : GetData_Balise(a, DAQ.Record_Period_SI(I))
        a = balise & ".Record_Period_U_" & I : GetData_Balise(a, DAQ.Record_Period_U(I))
        a = balise & ".Record_Period_F_" & I : GetData_Balise(a, DAQ.Record_Period_F(I))
        a = balise & ".Record_Period_Time_SI_" & I : GetData_Balise(a, DAQ.Record_Period_Time_SI(I))
        a = balise & ".Record_Period_Time_U_" & I : GetData_Balise(a, DAQ.Record_Period_Time_U(I))
        a = balise & ".Record_Period_Time_F_" & I : GetData_Balise(a, DAQ.Record_Period_Time_F(I))
      Next I

      ' The older section names the record duration Duration_*, while the newer one uses
      ' RecordTime_*. Both variants fill the RecordTime_* fields.
      Select Case balise
        Case "CentriVinci_DAQ"
          a = balise & ".Duration_SI" : GetData_Balise(a, DAQ.RecordTime_SI)
          a = balise & ".Duration_F" : GetData_Balise(a, DAQ.RecordTime_F)
          a = balise & ".Duration_U" : GetData_Balise(a, DAQ.RecordTime_U)
        Case Else
          a = balise & ".RecordTime_SI" : GetData_Balise(a, DAQ.RecordTime_SI)
          a = balise & ".RecordTime_F" : GetData_Balise(a, DAQ.RecordTime_F)
          a = balise & ".RecordTime_U" : GetData_Balise(a, DAQ.RecordTime_U)
      End Select

      a = balise & ".TimeWindow" : GetData_Balise(a, DAQ.TimeWindow)
      a = balise & ".TimeWindow_SI" : GetData_Balise(a, DAQ.TimeWindow_SI)
      a = balise & ".TimeWindow_F" : GetData_Balise(a, DAQ.TimeWindow_F)
      a = balise & ".Display_Nb_Total" : GetData_Balise(a, DAQ.Display_Nb_Total)
      a = balise & ".Display_Nb_Total_F" : GetData_Balise(a, DAQ.Display_Nb_Total_F)
      a = balise & ".Display_Nb" : GetData_Balise(a, DAQ.Display_Nb)
      a = balise & ".Display_Nb_F" : GetData_Balise(a, DAQ.Display_Nb_F)
      a = balise & ".Display_Temps_Zero" : GetData_Balise(a, DAQ.Display_Temps_Zero)

      a = balise & ".Record_Temps_Zero" : GetData_Balise(a, DAQ.Record_Temps_Zero)
      a = balise & ".Record_Nb_Total" : GetData_Balise(a, DAQ.Record_Nb_Total)
      a = balise & ".Record_Nb_Total_F" : GetData_Balise(a, DAQ.Record_Nb_Total_F)

      ' A nonzero record time means a recording exists. A start value below 43200, since x / 3600
      ' / 24 < 0.5, is treated as days and multiplied by 86400. Example: 40000 gives 0.463 and
      ' becomes 3456000000. A value already in seconds is far above the threshold and stays as it
      ' is.
      Select Case GEN_Info.SousCategorie
        Case "CentriVinci", "CentriDAQ"
          DAQ.Display_PremierPassage = (DAQ.RecordTime_SI = 0)
          If Not DAQ.Display_PremierPassage Then
            If DAQ.Display_Temps_Zero / 3600 / 24 < 0.5 Then
              DAQ.Display_Temps_Zero = DAQ.Display_Temps_Zero * 3600 * 24
            End If
          End If

        Case Else
          DAQ.Record_PremierPassage = (DAQ.RecordTime_SI = 0)
          If Not DAQ.Record_PremierPassage Then
            If DAQ.Record_Temps_Zero / 3600 / 24 < 0.5 Then
              DAQ.Record_Temps_Zero = DAQ.Record_Temps_Zero * 3600 * 24
            End If
          End If
      End Select
    End If
  End Sub


  ''' <summary>
  ''' Reads the setup panel's position, size and visibility from the given section. The parameter
  ''' balise hides the module field of the same name. For two subcategories, the visibility is also
  ''' copied into the matching Navigation.Feuille_Visible entry.
  ''' </summary>
  Private Sub DAQOpen_DisplaySetUpPanel(ByRef balise As String)
    '*******************************************************************************
    '* DDE acquisition : Open parameters for SetUpPanel
    '******************************************************************************* 
    GetFile_Balise(balise)
    If Not Navigation.SuccesGetData Then Exit Sub

    '********************************************************************************
    '* Open parameters
    '********************************************************************************
    With VAR_DisplaySetUpPanel
      a = balise & ".Top" : GetData_Balise(a, .Top)
      ' The ".Left" key fills Left_Renamed.
      a = balise & ".Left" : GetData_Balise(a, .Left_Renamed)
      a = balise & ".Height" : GetData_Balise(a, .Height)
      a = balise & ".Width" : GetData_Balise(a, .Width)
      a = balise & ".Visible" : GetData_Balise(a, .Visible)
      Select Case GEN_Info.SousCategorie
        Case "LabCon"
          Navigation.Feuille_Visible(FORM_PERM_CONFINER_PC_HOME) = .Visible
        Case "ATAP"
          Navigation.Feuille_Visible(FORM_PERM_ATAP) = .Visible
      End Select

    End With

  End Sub


  ''' <summary>
  ''' Reads the indicator boxes from sections LED_1 upward and stops at the first one missing. Boxes
  ''' after it keep their current values.
  ''' </summary>
  Public Sub DAQopen_LED()
    '*******************************************************************************************
    '* Initialize display LED
    '*******************************************************************************************
    For I = 1 To DAQ.Total_NumberChannels
      With VAR_DisplayLED(I)
        '*************************************************************************************
        'Builds defaults settings 
        '*************************************************************************************

        balise = "LED_" & I
        GetFile_Balise(balise)

        If Not Navigation.SuccesGetData Then Exit Sub
        '******************************************************************************************
        'Get LED parameters
        '******************************************************************************************
        a = balise & ".FrmTop" : GetData_Balise(a, .FrmTop)
        a = balise & ".FrmLeft" : GetData_Balise(a, .FrmLeft)
        a = balise & ".FrmHeight" : GetData_Balise(a, .FrmHeight)
        a = balise & ".FrmWidth" : GetData_Balise(a, .FrmWidth)
        a = balise & ".Value_U" : GetData_Balise(a, .Value_U)
        a = balise & ".Value_F" : GetData_Balise(a, .Value_F)
        a = balise & ".Unit_Type" : GetData_Balise(a, .unit_type)
        a = balise & ".Caption" : GetData_Balise(a, .Caption)
        a = balise & ".Visible" : GetData_Balise(a, .Visible)


        ' 20200909
        If GEN_Info.Version < 7 Then
          ' Files with a Version below 7 have the box position and size divided by 15 on load. For
          ' example, a stored top of 1500 becomes 100.
          .FrmTop /= 15
          .FrmLeft /= 15
          .FrmHeight /= 15
          .FrmWidth /= 15
        End If

      End With
    Next I

  End Sub

  ''' <summary>
  ''' Reads a whole project in a fixed order. Global parameters come first because their channel and
  ''' board counts drive every later loop. Channels, indicators and the setup panel follow, then
  ''' data series, graphs, the annotation and the import settings. Any run-time error jumps to
  ''' LOpen_error, which skips every remaining step.
  ''' </summary>
  Public Sub DAQopen_Open()
    '*******************************************************************************************
    '* Opening Everything
    '*******************************************************************************************
    Dim ireadtime As Short, idisplaytime As Short, I_DataPoints As Short
    Dim IndexGraph As Short, I_IndexOpen As Short
    Dim IndexForm As Short

    '
    On Error GoTo LOpen_error
    '
    'Open File basic information
    '
    DAQopen_DAQ()

    '
    'Open PMD
    '

    If IsNothing(GEN_Info.SousCategorie) Then GEN_Info.SousCategorie = ""
    ' Display and record slots for the boards' extra pairs are laid out after the channel slots,
    ' before any data is loaded.
    If GEN_Info.SousCategorie = "PMD_Multi" Then
      Dim iCP_First As Integer, iCP_Last As Integer, iCP As Integer
      Dim Incr As Integer
      ' Example: 2 boards (18 channels) give the range 37..40, after the channels' slots. The odd
      ' numbers 37 and 39 go to display and the even numbers 38 and 40 to record. Incr advances
      ' after each even number, so each board gets one pair when the range starts on an odd number.
      iCP_First = 2 * DAQ.Total_NumberChannels + 1
      iCP_Last = 2 * DAQ.Total_NumberChannels + 2 * DAQ.NumberBoards
      Incr = 0

      ' Each array holds one entry per board, indexed by Incr.
      ReDim DAQ.iDisplay_CPArray(DAQ.NumberBoards - 1)
      ReDim DAQ.iRecord_CPArray(DAQ.NumberBoards - 1)

      For iCP = iCP_First To iCP_Last
        With DAQ
          If iCP Mod 2 <> 0 Then
            ' The display array is grown whenever Incr passes its end.
            If .iDisplay_CPArray.Length - 1 < Incr Then ReDim Preserve .iDisplay_CPArray(Incr)
            .iDisplay_CPArray(Incr) = iCP
          Else
            .iRecord_CPArray(Incr) = iCP
            Incr = Incr + 1
          End If
        End With
      Next iCP

      ' 20171101
      ' hard coded for total of 19 channels
      ' 9+9+ 1CP + 1 CP
    End If

    '
    'Open Channel parameters
    '
    DAQopen_Channel(Channel, "Channel")

    '
    'Open Led (indicator) parameters
    '
    DAQopen_LED()

    Select Case GEN_Info.SousCategorie
      Case "LabCon", "ATAP"
        DAQOpen_DisplaySetUpPanel("DisplaySetUpPanel")
    End Select

    'Total number of index (CTR or DTR) already read
    idisplaytime = 0 : ireadtime = 0
    ' idisplaytime counts the channels the current setup has beyond those read, and every loaded
    ' slot below is shifted by it. Example: 8 channels now and 6 read give 2.
    If Nb_Channel_Read < DAQ.Total_NumberChannels Then
      idisplaytime = Int(DAQ.Total_NumberChannels - Nb_Channel_Read)
    End If

    'Open DataPoints Acquisition Display
    If GEN_Info.SousCategorie = "PMD_Multi" Then
      Dim naxis As Integer, iboard As Integer
      naxis = 0
      ' Each board spans 18 slots, and its nine data series sit at offsets 10 to 18. Board 0 uses
      ' 10..18 and board 1 uses 28..36. The same numbers serve as keys and slots, matching
      ' DAQSave_Save.
      For iboard = 0 To DAQ.NumberBoards - 1
        For I_DataPoints = 1 To 9
          naxis = I_DataPoints + iboard * 18 + 9
          If GEN_FlagOpenSave.Datapoints(naxis) Then GENOpen_DataPoints(VAR_DataPoints(naxis), "DAQ_DataPoints_" & naxis)
        Next
      Next
    Else
      ' Keys Nb_Channel_Read + 1 to 2 * Nb_Channel_Read are loaded into slots shifted by
      ' idisplaytime. Example: with 6 read and 8 now, keys 7..12 go to slots 9..14, inside the
      ' range 9..16 that DAQSave_Save writes from.
      For I_DataPoints = Nb_Channel_Read + 1 To 2 * Nb_Channel_Read
        If GEN_FlagOpenSave.Datapoints(I_DataPoints) Then GENOpen_DataPoints(VAR_DataPoints(I_DataPoints + idisplaytime), "DAQ_DataPoints_" & I_DataPoints)
      Next I_DataPoints
    End If

    ' Open debug data
    ' open todata
    If GEN_Info.SousCategorie = "PMD_Multi" Then
      ' ' loop through for the index of time array from cp
      For Each I_DataPoints In DAQ.iRecord_CPArray
        ' Each record slot from the board pairs is loaded from its own key, shifted by twice
        ' idisplaytime.
        If GEN_FlagOpenSave.Datapoints(I_DataPoints) Then GENOpen_DataPoints(VAR_DataPoints(I_DataPoints + 2 * idisplaytime), "DAQ_DataPoints_" & I_DataPoints)
      Next

    Else
      ' The time series key follows the data keys at 2 * Nb_Channel_Read + 2. Shifting by 2 *
      ' idisplaytime lands it on 2 * Total_NumberChannels + 2, the slot DAQSave_Save writes.
      ' Example: with 6 read and 8 now, key 14 goes to slot 18.
      I_DataPoints = 2 * Nb_Channel_Read + 2
      If GEN_FlagOpenSave.Datapoints(I_DataPoints) Then GENOpen_DataPoints(VAR_DataPoints(I_DataPoints + 2 * idisplaytime), "DAQ_DataPoints_" & I_DataPoints)
    End If

    ' Graph keys up to 2 * Nb_Channel_Read shift by idisplaytime, and keys above that shift by 2 *
    ' idisplaytime. This is the same split the data series use.
    For IndexGraph = 1 To GEN_IndexMax
      If IndexGraph <= 2 * Nb_Channel_Read Then
        IndexForm = idisplaytime
      Else
        IndexForm = 2 * idisplaytime
      End If
      ' A graph is loaded only when its flag is set, so graphs left at their default are not read.
      If GEN_FlagOpenSave.InfoGraph_XY(IndexGraph) Then GENOpen_InfoGraph(VAR_InfoGraph_XY(IndexGraph + IndexForm), "DAQ_InfoGraph_XY_" & IndexGraph)
      If GEN_FlagOpenSave.DisplayGraph_XY(IndexGraph) Then GENOpen_DisplayGraph(VAR_DisplayGraph_XY(IndexGraph + IndexForm), "DAQ_DisplayGraph_XY_" & IndexGraph)
    Next

    'Open Anot
    GENOpen_GraphAnnotation(Anot, "Anot")

    'Open Ascii Import
    GENOpen_Import_File(Import_Ascii, "Import_Ascii")


    ' File number 1 is closed on both the normal path and the error path.
    FileClose(1)
    Exit Sub

LOpen_error:

    ' Error 53 is the language's file-not-found code. Error 13 is its type mismatch, reported here
    ' as a file of the wrong kind. Error 32755 produces no message.
    If Err.Number <> 32755 Then
      Select Case Err.Number
        Case 53 : MsgBox("impossible to open file: " & GEN_Info.NomProjetShort)
        Case 13 : MsgBox("file is not a QUARIDOR file")
        Case Else : MsgBox("error opening file:  " & GEN_Info.NomProjetShort)
      End Select
    End If

    FileClose(1)
  End Sub

  ''' <summary>
  ''' Writes each channel from 1 to Total_NumberChannels as a section line followed by one line per
  ''' field, using the keys DAQopen_Channel reads. The gain code is written as an index through
  ''' DAQ_Gain, so the reader's reverse mapping restores it.
  ''' </summary>
  Public Sub DAQSave_Channel(ByRef Channel() As DAQ_Channel, ByRef mot As String)
    '*******************************************************************************************
    '* Save various DAQ variable
    '*******************************************************************************************


    For I = 1 To DAQ.Total_NumberChannels
      '*************************************************************************************
      'Builds defaults settings 
      '*************************************************************************************
      balise = mot & "_" & I
      loWriteLine(1, balise, c, c)
      With Channel(I)
        '******************************************************************************************
        'Save DAQ parameters
        '******************************************************************************************
        loWriteLine(1, balise & ".Actif", .Actif, c)
        loWriteLine(1, balise & ".ConfigIndex", .ConfigIndex, c)
        ' A gain code outside 0, 14 and 4 is saved as index 0, which loads back as code 1.
        loWriteLine(1, balise & ".GainIndex", DAQ_Gain(.Gain, "GainToIndex"), c)
        loWriteLine(1, balise & ".Record", .Record, c)
        '******************************************************************************************
        'Save Instrument information
        '******************************************************************************************
        loWriteLine(1, balise & ".Name", .Name, c)
        loWriteLine(1, balise & ".TypeMeasure", .TypeMeasure, c)

        '******************************************************************************************
        'Units
        '******************************************************************************************
        loWriteLine(1, balise & ".Value_U", .Value_U, c)
        loWriteLine(1, balise & ".Value_F", .Value_F, c)

        loWriteLine(1, balise & ".Value_UnitFactor", .Value_UnitFactor, c)
        loWriteLine(1, balise & ".Value_Unit_Shift", .Value_Unit_Shift, c)

        '******************************************************************************************
        'Save calibration
        '******************************************************************************************
        loWriteLine(1, balise & ".Cal_Unit", .Cal_Unit, c)
        loWriteLine(1, balise & ".Cal_a", .Cal_a, c)
        loWriteLine(1, balise & ".Cal_a_F", .Cal_a_F, c)
        loWriteLine(1, balise & ".Cal_b", .Cal_b, c)
        loWriteLine(1, balise & ".Cal_b_F", .Cal_b_F, c)
        loWriteLine(1, balise & ".Cal_a_SI", .Cal_a_SI, c)
        loWriteLine(1, balise & ".Cal_b_SI", .Cal_b_SI, c)

        loWriteLine(1, balise & ".BoardNb", .BoardNb, c)

        For J = 0 To 1
          loWriteLine(1, balise & ".Cal_MinMax_" & J, .Cal_MinMax(J), c)
          loWriteLine(1, balise & ".Cal_MinMax_F_" & J, .Cal_MinMax_F(J), c)
        Next
      End With
    Next I
  End Sub

  ''' <summary>
  ''' Always writes under "DAQ_param" with RecordTime_* keys. A project opened from the older
  ''' section is therefore saved in the newer layout.
  ''' </summary>
  Public Sub DAQSave_DAQ()
    '*******************************************************************************
    '* Save Measurements parameters
    '*******************************************************************************
    balise = "DAQ_param"
    loWriteLine(1, balise, c, c)
    With DAQ
      '****************************************************************************
      'main variables 
      '****************************************************************************
      loWriteLine(1, balise & ".DAQ_AverageNb", .DAQ_AverageNb, c)

      loWriteLine(1, balise & ".NumberChannels", .NumberChannels, c)
      loWriteLine(1, balise & ".NumberBoards", .NumberBoards, c)
      loWriteLine(1, balise & ".Total_NumberChannels", .Total_NumberChannels, c)

      ' An index vector whose element 0 is 0 is not written at all.
      If .DAQ_indice_Forms(0) <> 0 Then Save_Vect_As_String(.DAQ_indice_Forms, balise & ".DAQ_indice_Forms")
      If .DAQ_indice_Graph(0) <> 0 Then Save_Vect_As_String(.DAQ_indice_Graph, balise & ".DAQ_indice_Graph")
      If .DAQ_indice_LED(0) <> 0 Then Save_Vect_As_String(.DAQ_indice_LED, balise & ".DAQ_indice_LED")
      If .INT_indice_Forms(0) <> 0 Then Save_Vect_As_String(.INT_indice_Forms, balise & ".INT_indice_Forms")
      If .INT_indice_Graph(0) <> 0 Then Save_Vect_As_String(.INT_indice_Graph, balise & ".INT_indice_Graph")
      If .INT_indice_LED(0) <> 0 Then Save_Vect_As_String(.INT_indice_LED, balise & ".INT_indice_LED")
      If .OFF_indice_Forms(0) <> 0 Then Save_Vect_As_String(.OFF_indice_Forms, balise & ".off_indice_Forms")
      If .OFF_indice_Graph(0) <> 0 Then Save_Vect_As_String(.OFF_indice_Graph, balise & ".off_indice_Graph")
      If .OFF_indice_LED(0) <> 0 Then Save_Vect_As_String(.OFF_indice_LED, balise & ".off_indice_LED")

      '****************************************************************************
      'Parameters
      '****************************************************************************


      loWriteLine(1, balise & ".Period_average_U", .Period_Average_U, c)
      loWriteLine(1, balise & ".Period_average_SI", .Period_Average_SI, c)
      loWriteLine(1, balise & ".Period_average_F", .Period_Average_F, c)
      loWriteLine(1, balise & ".Period_Average_On", .Period_Average_On, c)
      loWriteLine(1, balise & ".Period_CTR_DAQ", .Period_CTR_DAQ, c)
      loWriteLine(1, balise & ".Period_Display_U", .Period_Display_U, c)
      loWriteLine(1, balise & ".Period_Display_SI", .Period_Display_SI, c)
      loWriteLine(1, balise & ".Period_Display_F", .Period_Display_F, c)

      loWriteLine(1, balise & ".Period_Record_U", .Period_Record_U, c)
      loWriteLine(1, balise & ".Period_Record_SI", .Period_Record_SI, c)
      loWriteLine(1, balise & ".Period_Record_F", .Period_Record_F, c)
      For I = 0 To 2
        ' A record period group is written only when the concatenation of its four U and F values
        ' is non-empty. Blank groups are left out of the file.
        If .Record_Period_U(I) & .Record_Period_F(I) & .Record_Period_Time_U(I) & .Record_Period_Time_F(I) <> "" Then
          loWriteLine(1, balise & ".Record_Period_SI_" & I, .Record_Period_SI(I), c)
          loWriteLine(1, balise & ".Record_Period_U_" & I, .Record_Period_U(I), c)
          loWriteLine(1, balise & ".Record_Period_F_" & I, .Record_Period_F(I), c)
          loWriteLine(1, balise & ".Record_Period_Time_SI_" & I, .Record_Period_Time_SI(I), c)
          loWriteLine(1, balise & ".Record_Period_Time_U_" & I, .Record_Period_Time_U(I), c)
          loWriteLine(1, balise & ".Record_Period_Time_F_" & I, .Record_Period_Time_F(I), c)
        End If
      Next I

      loWriteLine(1, balise & ".RecordTime_SI", .RecordTime_SI, c)
      loWriteLine(1, balise & ".RecordTime_F", .RecordTime_F, c)
      loWriteLine(1, balise & ".RecordTime_U", .RecordTime_U, c)
      loWriteLine(1, balise & ".Period_actual_F", .Period_actual_F, c)
      loWriteLine(1, balise & ".TimeWindow", .TimeWindow, c)
      loWriteLine(1, balise & ".TimeWindow_SI", .TimeWindow_SI, c)
      loWriteLine(1, balise & ".TimeWindow_F", .TimeWindow_F, c)

      loWriteLine(1, balise & ".Display_Nb_Total", .Display_Nb_Total, c)
      loWriteLine(1, balise & ".Display_Nb_Total_F", .Display_Nb_Total_F, c)
      loWriteLine(1, balise & ".Display_Nb", .Display_Nb, c)
      loWriteLine(1, balise & ".Display_Nb_F", .Display_Nb_F, c)
      loWriteLine(1, balise & ".Display_Temps_Zero", .Display_Temps_Zero, c)

      loWriteLine(1, balise & ".Record_Temps_Zero", .Record_Temps_Zero, c)
      loWriteLine(1, balise & ".Record_Nb_Total", .Record_Nb_Total, c)
      loWriteLine(1, balise & ".Record_Nb_Total_F", .Record_Nb_Total_F, c)

    End With
  End Sub

  ''' <summary>
  ''' Writes the setup panel's position, size and visibility under the given section, using the keys
  ''' DAQOpen_DisplaySetUpPanel reads.
  ''' </summary>
  Private Sub DAQSave_DisplaySetUpPanel(ByRef balise As String)
    '*******************************************************************************
    '* Save VisionxPC acquisition : save parameters for setupPanel
    '*******************************************************************************
    loWriteLine(1, balise, c, c)
    '********************************************************************************
    '* Save parameters
    '********************************************************************************
    With VAR_DisplaySetUpPanel
      loWriteLine(1, balise & ".Top", .Top, c)
      loWriteLine(1, balise & ".Left", .Left_Renamed, c)
      loWriteLine(1, balise & ".Height", .Height, c)
      loWriteLine(1, balise & ".Width", .Width, c)
      loWriteLine(1, balise & ".Visible", .Visible, c)
    End With

  End Sub


  ''' <summary>
  ''' Writes one section per indicator box, LED_1 to LED_Total_NumberChannels. It uses the keys
  ''' DAQopen_LED reads, plus FrmAspect_Ratio.
  ''' </summary>
  Public Sub DAQSave_LED()
    '*******************************************************************************
    '* Save LED attributes
    '*******************************************************************************
    For I = 1 To DAQ.Total_NumberChannels
      With VAR_DisplayLED(I)
        '*************************************************************************************
        'Builds defaults settings 
        '*************************************************************************************

        balise = "LED_" & I
        loWriteLine(1, balise, c, c)
        '******************************************************************************************
        'Save LED parameters
        '******************************************************************************************
        loWriteLine(1, balise & ".FrmTop", .FrmTop, c)
        loWriteLine(1, balise & ".FrmLeft", .FrmLeft, c)
        loWriteLine(1, balise & ".FrmHeight", .FrmHeight, c)
        loWriteLine(1, balise & ".FrmWidth", .FrmWidth, c)
        loWriteLine(1, balise & ".FrmAspect_Ratio", .FrmAspect_Ratio, c)
        loWriteLine(1, balise & ".Value_U", .Value_U, c)
        loWriteLine(1, balise & ".Value_F", .Value_F, c)
        loWriteLine(1, balise & ".Unit_Type", .unit_type, c)
        loWriteLine(1, balise & ".Caption", .Caption, c)
        loWriteLine(1, balise & ".Visible", .Visible, c)
      End With
    Next I

  End Sub

  ''' <summary>
  ''' Writes the project in the same section order DAQopen_Open reads it. The open-save flags are
  ''' cleared and then set for the data series and graphs written here, and DAQopen_Open checks
  ''' those same flags before loading each key. Errors jump to LSave_error, which skips the
  ''' remaining steps.
  ''' </summary>
  Public Sub DAQSave_Save()
    '*******************************************************************************
    '* Save Everything
    '*******************************************************************************
    '
    On Error GoTo LSave_error
    '
    'Save Setup file
    '
    DAQSave_DAQ()

    '
    'Save Channel parameters
    '
    DAQSave_Channel(Channel, "Channel")

    '
    'Save Led parameters
    '
    DAQSave_LED()


    Select Case GEN_Info.SousCategorie
      Case "LabCon", "ATAP"
        DAQSave_DisplaySetUpPanel("DisplaySetUpPanel")
    End Select

    '
    'Save Information }
    With GEN_FlagOpenSave
      ' Clearing every flag first means a series emptied since the last save is not marked as
      ' present.
      For I = 1 To GEN_IndexMax
        .Datapoints(I) = False
        .Datapoints_Added(I) = False
        .EditPoints(I) = False
        .DisplayGraph_EditPoints(I) = False
        .DisplayGraph_XY(I) = False
        .InfoGraph_EditPoints(I) = False
        .InfoProperties(I) = False
        .InfoGraph_XY(I) = False
        .SplinesFit(I) = False
        .SplinesFit_Linear(I) = False
        .POWERFIT(I) = False
        .MODPOWERFIT(I) = False
        .LOGXFIT(I) = False
        .LogbetaFit(I) = False
        .BIEXPFIT(I) = False
        .PARABOLEFIT(I) = False
      Next I
    End With

    If IsNothing(GEN_Info.SousCategorie) Then GEN_Info.SousCategorie = ""
    If GEN_Info.SousCategorie = "PMD_Multi" Then
      Dim naxis As Integer, iboard As Integer
      naxis = 0
      For iboard = 0 To DAQ.NumberBoards - 1
        For I = 1 To 9
          naxis = I + iboard * 18 + 9
          ' Only series that hold points are written and flagged. The slot numbers match those
          ' DAQopen_Open reads for each board.
          If VAR_DataPoints(naxis).NbPoints > 0 Then GEN_FlagOpenSave.Datapoints(naxis) = True : GENSave_DataPoints(VAR_DataPoints(naxis), "DAQ_DataPoints_" & naxis.ToString)
        Next
      Next
    Else
      ' The data series occupy slots Total_NumberChannels + 1 to 2 * Total_NumberChannels. For
      ' example, 8 channels give 9..16.
      For I = DAQ.Total_NumberChannels + 1 To 2 * DAQ.Total_NumberChannels
        If VAR_DataPoints(I).NbPoints > 0 Then GEN_FlagOpenSave.Datapoints(I) = True : GENSave_DataPoints(VAR_DataPoints(I), "DAQ_DataPoints_" & I)
      Next I
    End If

    If GEN_Info.SousCategorie = "PMD_Multi" Then
      ' ' loop through for the index of time array from cp
      For Each naxis As Integer In DAQ.iRecord_CPArray
        I = naxis
        ' Each board's record slot is saved under its own number, when it holds points.
        If VAR_DataPoints(I).NbPoints > 0 Then GEN_FlagOpenSave.Datapoints(I) = True : GENSave_DataPoints(VAR_DataPoints(I), "DAQ_DataPoints_" & I.ToString)

      Next

    Else
      ' The time series sits at 2 * Total_NumberChannels + 2, which is 18 with 8 channels.
      I = 2 * DAQ.Total_NumberChannels + 2
      If VAR_DataPoints(I).NbPoints > 0 Then GEN_FlagOpenSave.Datapoints(I) = True : GENSave_DataPoints(VAR_DataPoints(I), "DAQ_DataPoints_" & I)
    End If


    For I = 1 To GEN_IndexMax
      ' Graphs still in their default state are not written. DAQopen_ASCII_BackUp clears
      ' GraphDefault for each active channel, so those graphs are saved.
      If Not VAR_InfoGraph_XY(I).GraphDefault Then
        GEN_FlagOpenSave.DisplayGraph_XY(I) = True : GENSave_DisplayGraph(VAR_DisplayGraph_XY(I), "DAQ_DisplayGraph_XY_" & I)
        GEN_FlagOpenSave.InfoGraph_XY(I) = True : GENSave_InfoGraph(VAR_InfoGraph_XY(I), "DAQ_InfoGraph_XY_" & I)
      End If
    Next I

    ' The annotation is written only when at least one exists. The import settings are always
    ' written.
    If Anot.Nb > 0 Then GENSave_GraphAnnotation(Anot, "Anot")
    GENSave_Import_File(Import_Ascii, "Import_Ascii")
    Exit Sub

LSave_error:
    ' A project name of Nothing becomes an empty string before the messages are built. Unlike the
    ' open path, no file is closed here.
    If IsNothing(GEN_Info.NomProjetShort) Then GEN_Info.NomProjetShort = ""
    If Err.Number <> 32755 Then
      Select Case Err.Number
        Case 53 : MsgBox("impossible to save file: " & GEN_Info.NomProjetShort)
        Case 13 : MsgBox("file is not a QUARIDOR file")
        Case Else : MsgBox("cannot save file: " & GEN_Info.NomProjetShort)
      End Select
    End If

  End Sub

End Module
