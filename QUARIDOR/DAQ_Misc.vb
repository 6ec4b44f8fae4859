' Holds the global acquisition state (DAQ, Channel, Anot, Digital_IO, set-up panel) and its
' factory defaults, and declares the cbw32.dll driver calls used to read boards.
' ValeursParDefault_DAQ and DarcyCap_ValeursParDefaut run the Default_* routines in a fixed order:
' Default_DAQ sets the channel count, function names and control-panel slots, Default_Channel
' sizes Channel and assigns each channel its display and record slots, and the graph, info and LED
' defaults then index by those slots. The board checks read a seven-character serial through
' cbGetConfig and compare it with a per-login list. During acquisition, DAQ_Actualise_LED and
' DAQ_Insert_Anot push channel values and pending annotations to open windows. Option Compare Text
' makes every string comparison and string Select Case in the module case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Imports TeeChart
Imports QUARIDOR.DbCyd
Imports QUARIDOR.LogCyd
Imports QUARIDOR.WaitScreen
Imports CalreVex

Module DAQ_Misc
    ''' <summary>
    ''' The constants below are argument codes for the cbw32.dll calls declared further down; their
    ''' values are the library's own and must not be renumbered.
    ''' </summary>
    Public Const CURRENTREVNUM As Double = 5.55 'UL Universal Library for Windows
    'NEW  Multi-Channel software for Daq Family Boards
    Public Const BiMFGSerialNum As Short = 224 'Board PMD Serial Number
    Public Const BOARDINFO As Short = 2
    Public Const DIGITALINFO As Short = 3
    Public Const DIDEVTYPE As Short = 2 'option to cbGetDI

    Public Const DONTPRINT As Short = 0
    Public Const PRINTALL As Short = 3 'print all info

    Public Const FIRSTPORTA As Short = 1    ' 1st implemented port on Adc9412

    Public Const AUXPORT As Short = 1
    Public Const DIGITALOUT As Short = 1
    Public Const DIGITALIN As Short = 2

    Public Const DONTSTOP As Short = 0      'Indicates to UL to not stop on an error
    Public Const STOPALL As Short = 2       'Indicates to UL to stop on any error
    ''' <summary>
    ''' NOCALIBRATEDATA is bit 15 alone, so Or-ing it into a 16-bit option word sets only that bit;
    ''' CALIBRATEDATA is zero and changes nothing.
    ''' </summary>
    Public Const NOCALIBRATEDATA As Integer = &H8000
    Public Const CALIBRATEDATA As Integer = &H0

    ''' <summary>
    ''' Range codes for the Gain and Range arguments of cbAIn and cbToEngUnits.
    ''' </summary>
    Public Const BIP10VOLTS As Short = 1
    Public Const BIP5VOLTS As Short = 0
    Public Const BIP2VOLTS As Short = 14
    Public Const BIP1VOLTS As Short = 4

    ''' <summary>
    ''' Module-wide state shared by every form; DAQ_CleanUp resets it and the Default_* routines
    ''' refill it.
    ''' </summary>
    Public DAQ As DAQ_Def
    ''' <summary>
    ''' Indexed from 1 to DAQ.Total_NumberChannels; Default_Channel leaves slot 0 unused.
    ''' </summary>
    Public Channel() As DAQ_Channel
    Public Anot As Graph_Anot_def
    Public Digital_IO As DAQ_Digital_IO
    Public VAR_DisplaySetUpPanel As DisplaySetUpPanel_def

    ''' <summary>
    ''' Each Declare binds to an export of cbw32.dll; ByRef parameters receive the values the driver
    ''' writes back, and the return value is the driver's error code.
    ''' </summary>
    Public Declare Function cbAIn Lib "cbw32.dll" (ByVal BoardNum As Integer, ByVal Chan As Integer, ByVal Gain As Integer, ByRef DataValue As Short) As Long
    Public Declare Function cbDIn Lib "cbw32.dll" (ByVal BoardNum As Integer, ByVal PortNum As Integer, ByRef DataValue As Short) As Long
    Public Declare Function cbDConfigPort Lib "cbw32.dll" (ByVal BoardNum As Integer, ByVal PortNum As Integer, ByVal Direction As Integer) As Long

    Public Declare Function cbDeclareRevision Lib "cbw32.dll" (ByRef RevNum As Single) As Long
    Public Declare Function cbToEngUnits Lib "cbw32.dll" Alias "cbToEngUnits" (ByVal BoardNum As Short, ByVal Range As Short, ByVal DataVal As Short, ByRef EngUnits As Single) As Long

    Public Declare Function cbErrHandling Lib "cbw32.dll" (ByVal ErrReporting As Integer, ByVal ErrHandling As Integer) As Long

    Public Declare Function cbGetConfig Lib "cbw32.dll" (ByVal InfoType As Integer, ByVal BoardNum As Integer, ByVal DevNum As Integer, ByVal ConfigItem As Integer, ByRef ConfigVal As Integer) As Long

    Public Declare Function cbCIn32 Lib "cbw32.dll" (ByVal BoardNum As Integer, ByVal CounterNum As Integer, ByRef Count As Integer) As Long
    Public Declare Function cbCLoad32 Lib "cbw32.dll" (ByVal BoardNum As Integer, ByVal RegNum As Integer, ByVal LoadValue As Integer) As Long

    ''' <summary>
    ''' Run-time and settings record for the whole acquisition; the arrays stay Nothing until
    ''' Default_DAQ allocates them.
    ''' </summary>
    Public Structure DAQ_Def : Implements ICloneable
        Public NumberChannels As Integer
        Public NumberBoards As Integer

        ''' <summary>
        ''' Total_NumberChannels is the number of channel slots; NumberChannels is recomputed by
        ''' Default_Channel as the count of those slots whose channel is Actif.
        ''' </summary>
        Public Total_NumberChannels As Integer

        Public Demo As Integer 'booleen

        Public Fonction_Nb As Integer
        ''' <summary>
        ''' Indexed by graph slot up to GEN_IndexMax: display names at 1..Total, record names at
        ''' Total+1..2*Total, control-panel names at iDisplay_CP and iRecord_CP.
        ''' </summary>
        Public Fonction_Name() As String
        Public DAQ_indice_Forms() As Integer
        Public DAQ_indice_Graph() As Integer
        Public DAQ_indice_LED() As Integer

        Public INT_indice_Forms() As Integer
        Public INT_indice_Graph() As Integer
        Public INT_indice_LED() As Integer

        Public OFF_indice_Forms() As Integer
        Public OFF_indice_Graph() As Integer
        Public OFF_indice_LED() As Integer
        'DISPLAY
        Public Display_Nb As Integer
        Public Display_Nb_F As String
        Public Display_Nb_Save As Integer
        Public Display_Nb_Total As Integer
        Public Display_Nb_Total_F As String
        Public Display_Temps_Zero As Double
        Public Display_Temps_Zero_Save As Double '- memorize the start time
        Public Display_PremierPassage As Boolean
        'RECORD
        Public Record_Nb As Integer
        Public RecordScale_Nb As Integer
        Public RecordScale_NbSend As Integer

        Public Record_Nb_Total As Integer
        Public Record_Nb_Total_F As String
        Public Record_Temps_Zero As Double
        Public Record_PremierPassage As Boolean

        'PERIOD
        Public Record_Period_I As Integer
        Public Record_Period_Auto As Boolean 'Automatic recording
        Public Record_Period_Loop As Boolean 'boucle infinie

        ''' <summary>
        ''' Three-entry lists (indices 0 to 2) of recording periods and recording durations, filled
        ''' by Default_DAQ.
        ''' </summary>
        Public Record_Period_SI() As Double
        Public Record_Period_U() As String
        Public Record_Period_F() As String

        Public Record_Period_Time_SI() As Double
        Public Record_Period_Time_U() As String
        Public Record_Period_Time_F() As String

        Public Save_Ascii As Boolean  'save in file name.TXT

        'DAQ AVERAGE
        Public DAQ_AverageNb As Integer

        'AVERAGE
        Public Period_Average_SI As Double
        Public Period_Average_U As String
        Public Period_Average_F As String
        Public Period_Average_On As Boolean

        'DISPLAY PERIOD
        Public Period_CTR_DAQ As Boolean 'determine if the display period is created by the DAQ loop or not
        Public Period_Display_U As String 'period display unit
        Public Period_Display_F As String 'period display string
        Public Period_Display_SI As Double 'period desired display value (in sec)
        Public Period_actual_SI As Double 'actual display period value (in sec)
        Public Period_actual_F As String 'actual display period string (in sec)

        'TIME WINDOWS:
        Public TimeWindow As Boolean
        Public TimeWindow_SI As Double 'Double : Actual time window - SI units
        Public TimeWindow_F As String 'String : Actual time window - F format

        'RECORD PERIOD
        Public Period_Record_U As String
        Public Period_Record_F As String
        Public Period_Record_SI As Double

        'RECORDING TIME
        Public RecordTime_SI As Double  'Recording Time (in sec)
        Public RecordTime_F As String
        Public RecordTime_U As String

        Public Filename As String 'full name file
        Public FileNameShort As String
        Public Fic As Short  'nombre de fichiers ouvert

        Public Display_Run As Boolean  'RUN/STOP
        Public Display_Pause As Boolean  'Pause
        Public Display_Reset As Boolean  'Effacement du display graph lors du prochain passage
        Public Record_Record As Boolean  'Record
        Public Record_Pause As Boolean  'Record
        Public Record_End As Boolean
        Public Stop_Loop As Boolean 'booleen

        ''' <summary>
        ''' Graph slots of the two control panels; Default_DAQ puts them just after the record slots
        ''' (2*Total+1 and 2*Total+2), or at 88 and 89 for DarcyCap.
        ''' </summary>
        Public iDisplay_CP As Integer  'Display Control panel array location
        Public iRecord_CP As Integer  'Record Control panel array location

        Public iDisplay_Array() As Integer
        Public iRecord_Array() As Integer
        Public iDisplay_CPArray() As Integer
        Public iRecord_CPArray() As Integer
        ''' <summary>
        ''' Channel numbers whose ConfigIndex is 8, from index 1 upward; index 0 is left at 0 by
        ''' Default_DAQ.
        ''' </summary>
        Public iCTR() As Integer

        ''' <summary>
        ''' Builds a copy field by field through reflection so that the array fields are duplicated
        ''' rather than left pointing at this record's arrays.
        ''' </summary>
        Public Function Clone() As Object Implements ICloneable.Clone
            ' NewCopy is typed as ValueType, so it holds one boxed struct; SetValue then changes
            ' that box, whereas a variable of the structure type would have SetValue act on a
            ' throwaway boxed copy and lose every write.
            Dim NewCopy As ValueType = Activator.CreateInstance(Me.GetType())
            Dim RecFields As Reflection.FieldInfo() = Me.GetType().GetFields()
            For Each RecField As System.Reflection.FieldInfo In RecFields
                Dim RecValue As Object = RecField.GetValue(Me)
                If RecValue IsNot Nothing Then
                    ' Primitive fields (Integer, Double, Boolean, Short) are stored as they are;
                    ' others, such as strings and arrays, go through a late-bound Clone, allowed
                    ' by Option Strict Off, and array elements are copied one level deep. Fields
                    ' that are Nothing are skipped and stay Nothing in the copy.
                    NewCopy.GetType().GetField(RecField.Name).SetValue(NewCopy, If(RecField.FieldType.IsPrimitive, RecValue, RecValue.Clone()))
                End If
            Next
            Return NewCopy
        End Function

    End Structure

    ''' <summary>
    ''' Settings and the latest value of one analog channel; Default_Channel fills one per slot of
    ''' Channel.
    ''' </summary>
    Public Structure DAQ_Channel : Implements ICloneable
        Public Actif As Boolean      'channel is actif
        Public Display As Boolean    'display
        Public Record As Boolean     'record
        Public ConfigIndex As Integer     'manufacturer's table index (ie. 0 for 5V  and 10V - 1 for 2.5V ... )
        Public Gain As Integer       'gain
        Public BoardNb As Integer    'board number (1 board = 8 channels) 
        Public Name As String        'name
        Public TypeMeasure As String ' type of measure - based on units categories and factors
        Public TypeMeasure_Modif As Boolean ' TypeMeasure has been modifieded from default values
        Public Value_SI As Double     'value in S.I units of TypeMeasure
        Public Value_F As String        'value in F (string) format of TypeMeasure
        Public Value_U As String        'Value_U : value in UNITS 
        Public Value_UnitFactor As Double 'Factor -> Unit
        Public Value_Unit_Shift As Double 'Scale Factor -> Unit
        ''' <summary>
        ''' I_Data_Display and I_Data_Record are the graph slots (indices into VAR_DisplayGraph_XY,
        ''' VAR_InfoGraph_XY and DAQ.Fonction_Name) of this channel's display and record graphs.
        ''' </summary>
        Public I_Data_Display As Integer ' position in the tableau Data(channel)
        Public I_Data_Record As Integer ' position in the tableau Data(channel)

        Public Cal_Unit As String
        Public Cal_a As Double
        Public Cal_a_F As String
        Public Cal_b As Double
        Public Cal_b_F As String
        ''' <summary>
        ''' Cal_a_SI and Cal_b_SI are Cal_a and Cal_b multiplied by Factor_Unit for TypeMeasure and
        ''' Cal_Unit, as Default_Channel computes them.
        ''' </summary>
        Public Cal_a_SI As Double
        Public Cal_b_SI As Double
        ''' <summary>
        ''' VBFixedArray does not allocate an array inside a .NET structure, so both arrays are
        ''' Nothing until Initialize runs.
        ''' </summary>
        <VBFixedArray(1)> Public Cal_MinMax() As Double
        <VBFixedArray(1)> Public Cal_MinMax_F() As String

        ''' <summary>
        ''' Gives Cal_MinMax and Cal_MinMax_F two elements each (0 and 1); it must run before either
        ''' array is written, as Default_Channel does.
        ''' </summary>
        Public Sub Initialize()
            ReDim Cal_MinMax(1)
            ReDim Cal_MinMax_F(1)
        End Sub

        ''' <summary>
        ''' Same reflection copy as DAQ_Def.Clone.
        ''' </summary>
        Public Function Clone() As Object Implements ICloneable.Clone
            Dim NewCopy As ValueType = Activator.CreateInstance(Me.GetType())
            Dim Fields As Reflection.FieldInfo() = Me.GetType().GetFields()
            For Each Field As System.Reflection.FieldInfo In Fields
                Dim Value As Object = Field.GetValue(Me)
                If Value IsNot Nothing Then
                    NewCopy.GetType().GetField(Field.Name).SetValue(NewCopy, If(Field.FieldType.IsPrimitive, Value, Value.Clone()))
                End If
            Next
            Return NewCopy
        End Function

    End Structure

    ''' <summary>
    ''' Bit pattern of the digital output port; Default_Digital_IO sets eight bits.
    ''' </summary>
    Public Structure DAQ_Digital_IO : Implements ICloneable
        Public NbBit As Short
        Public Bit() As Short
        Public Value As Short

        ''' <summary>
        ''' Same reflection copy as DAQ_Def.Clone.
        ''' </summary>
        Public Function Clone() As Object Implements ICloneable.Clone
            Dim NewCopy As ValueType = Activator.CreateInstance(Me.GetType())
            Dim Fields As Reflection.FieldInfo() = Me.GetType().GetFields()
            For Each Field As System.Reflection.FieldInfo In Fields
                Dim Value As Object = Field.GetValue(Me)
                If Value IsNot Nothing Then
                    NewCopy.GetType().GetField(Field.Name).SetValue(NewCopy, If(Field.FieldType.IsPrimitive, Value, Value.Clone()))
                End If
            Next
            Return NewCopy
        End Function

    End Structure

    ''' <summary>
    ''' Per-loop timing and measurement buffers of the acquisition loop.
    ''' </summary>
    Public Structure DAQ_Loop_Var : Implements ICloneable
        Public NbMeasures() As Integer
        Public Voltage() As Double
        Public T_start As Double
        Public T_start_CTR As Double
        Public T_Mesure_CTR As Double
        Public T_Mesure As Double
        Public T_SI As Double
        Public Period_Avg As Double
        Public Flag_End As Boolean

        ''' <summary>
        ''' Same reflection copy as DAQ_Def.Clone.
        ''' </summary>
        Public Function Clone() As Object Implements ICloneable.Clone
            Dim NewCopy As ValueType = Activator.CreateInstance(Me.GetType())
            Dim Fields As Reflection.FieldInfo() = Me.GetType().GetFields()
            For Each Field As System.Reflection.FieldInfo In Fields
                Dim Value As Object = Field.GetValue(Me)
                If Value IsNot Nothing Then
                    NewCopy.GetType().GetField(Field.Name).SetValue(NewCopy, If(Field.FieldType.IsPrimitive, Value, Value.Clone()))
                End If
            Next
            Return NewCopy
        End Function

    End Structure

    ''' <summary>
    ''' Sets Valid to True when the current login has no serial list, or when board 0's serial
    ''' matches an entry of that login's list; otherwise Valid stays False.
    ''' </summary>
    Public Sub Checking_Board(ByRef Valid As Boolean)
        Dim i As Integer
        Dim BoardPmdNumber As Integer
        Dim Nb As Integer
        Dim BoardPmdvalid() As String

        Valid = False
        ' Option Compare Text makes this login match case-insensitive.
        Select Case Company.Login
            Case "Norrotro-Lorvador"
                Nb = 1
                ' ReDim to Nb gives indices 0..Nb; only 1..Nb are filled, matching the For loop
                ' below.
                ReDim BoardPmdvalid(Nb)
                BoardPmdvalid(1) = "1D653C5"

            Case "Dalrato"
                Nb = 1
                ReDim BoardPmdvalid(Nb)
                BoardPmdvalid(1) = "182C1E7"

            Case "Dalnolia_DarcyLog"
                Nb = 1
                ReDim BoardPmdvalid(Nb)
                BoardPmdvalid(1) = "1D65400"
            ' Logins without a list pass without reading the board.
            Case Else
                Valid = True
                Exit Sub
        End Select

        Dim SerialNumber As String

        BoardPmdNumber = 0
        ' Only board 0 is checked, even when several boards are installed.
        SerialNumber = DAQ_PMD_Serial_Nb(BoardPmdNumber)
        For i = 1 To Nb
            If SerialNumber = BoardPmdvalid(i) Then Valid = True : Exit For
        Next i
    End Sub

    ''' <summary>
    ''' Returns an empty Mesg when the board is accepted and the error text otherwise; callers test
    ''' Mesg rather than a Boolean.
    ''' </summary>
    Public Sub DAQ_Check_Company_PMD_Nb(ByRef Mesg As String)
        Dim i As Short
        Dim Nb As Short
        Dim Valid() As String
        Dim Board As Integer
        Dim SerialNumber As String
        Mesg = ""
        Nb = 0
        Select Case Company.Login
            ' These logins, and those of the next two Case lines that also Exit Sub, return with
            ' Mesg still empty and never read the board.
            Case "Talrivik", "PELMEVEX_Madrid" : Exit Sub

            Case "Jalreria"
                Nb = 1 : ReDim Valid(Nb) : Valid(1) = "15CD4DD"

            Case "Evaluation", "Total"
                Exit Sub
            Case "Perm"
                Nb = 2 : ReDim Valid(Nb)
                Valid(1) = "155FF58"
                Valid(2) = "47526"
            ' An unlisted login leaves Nb at 0, skips the serial loop and so falls through to the
            ' error message, unlike Checking_Board, where unlisted logins pass.
            Case Else
        End Select
        If Nb <> 0 Then
            Board = 0
            SerialNumber = DAQ_PMD_Serial_Nb(Board)
            For i = 1 To Nb
                If SerialNumber = Valid(i) Then Exit Sub
            Next i
        End If
        ' Reached only when no serial matched or the login had no list.
        Mesg = Space(23) & "Invalid acquisition board." & vbCrLf & vbCrLf & _
        "Running ''InstaCal'' before QUARIDOR may solve the problem." & _
        vbCrLf & vbCrLf & Space(10) & "If problem persists, please contact Talrivik."
    End Sub

    ''' <summary>
    ''' Resets the shared state to empty values: Channel gets slots 0 and 1 holding default
    ''' structures whose Cal arrays are Nothing, so the Default_* routines must run before any
    ''' channel data is used.
    ''' </summary>
    Public Sub DAQ_CleanUp()
        ReDim Channel(1)
        DAQ = New DAQ_Def
        Anot = New Graph_Anot_def
        Digital_IO = New DAQ_Digital_IO
        VAR_DisplaySetUpPanel = New DisplaySetUpPanel_def
    End Sub


    ''' <summary>
    ''' Builds the serial string of board BoardNum from seven cbGetConfig calls, one character per
    ''' call, passing the character position 1 to 7 as the DevNum argument; the result is always
    ''' seven characters long.
    ''' </summary>
    Public Function DAQ_PMD_Serial_Nb(ByRef BoardNum As Integer) As String
        ' A runtime error inside the loop does not stop it; execution resumes on the next
        ' statement.
        On Error Resume Next

        Dim ErrCode As Integer
        Dim i As Integer
        Dim SerialNumber As String
        Dim ConfigVal As Integer

        SerialNumber = ""
        i = 1
        Do
            ' The return code in ErrCode is not examined; the character comes from whatever
            ' ConfigVal holds after the call, and ConfigVal starts at 0.
            ErrCode = cbGetConfig(BOARDINFO, BoardNum, i, BiMFGSerialNum, ConfigVal) 'BiMFGSerialNum
            ' Chr turns each returned code into one character; codes 48 to 57 give the digits "0"
            ' to "9".
            SerialNumber = SerialNumber & Chr(ConfigVal)
            i += 1

        Loop Until i > 7
        DAQ_PMD_Serial_Nb = SerialNumber
    End Function

    ''' <summary>
    ''' Starts the annotation list with one empty entry at index 0 and sends annotations to the
    ''' record control-panel graph.
    ''' </summary>
    Private Sub Default_Anot()
        'anotations
        With Anot
            .Nb = 0
            ReDim .Text(.Nb)
            .Text(.Nb) = ""
            ReDim .X_SI(.Nb)
            .X_SI(.Nb) = 0.0#
            ' Reads DAQ.iRecord_CP, so Default_DAQ must have run first; for DarcyCap this gives
            ' slot 89.
            .Indice = DAQ.iRecord_CP
        End With
    End Sub
    ''' <summary>
    ''' Rebuilds Channel from DAQ.Total_NumberChannels, applies per-subcategory names and units,
    ''' then derives unit factors, the active count and the iCTR list; Default_DAQ must run first.
    ''' </summary>
    Private Sub Default_Channel()
        Dim i As Short
        ' Slots 1..Total are used and slot 0 stays empty.
        ReDim Channel(DAQ.Total_NumberChannels)
        For i = 1 To DAQ.Total_NumberChannels
            With Channel(i)
                .Initialize()
                ' Chr(64 + i) gives a letter per channel: channel 1 is "channel A", channel 4
                ' "channel D".
                .Name = "channel " & Chr(64 + i)
                .ConfigIndex = 1
                .Gain = 1
                .BoardNb = 0 'default
                .I_Data_Display = i '- display
                ' With 4 channels, channel 2 displays in slot 2 and records in slot 6, so record
                ' slots follow all display slots.
                .I_Data_Record = i + DAQ.Total_NumberChannels '- record average
                .Actif = False
                .Display = False
                .Record = False
                .TypeMeasure = "voltage"
                .Value_SI = 0.0#
                .Value_F = "0.000"
                .Value_U = "volt"
                .Value_UnitFactor = 1.0#
                .Value_Unit_Shift = 0.0
                .Cal_Unit = "volt"
                .Cal_a = 1.0#
                .Cal_a_SI = 1.0#
                .Cal_a_F = "0.000"
                .Cal_b = 0.0#
                .Cal_b_SI = 0.0#
                .Cal_b_F = "0.000"
                For j As Short = 0 To 1
                    ' Cal_MinMax starts as 0 and 1 (the loop index itself).
                    .Cal_MinMax(j) = j
                    .Cal_MinMax_F(j) = "0.000"
                Next j
            End With
        Next i

        ' Only channel 1 is active, displayed and recorded by default; later subcategory cases may
        ' activate more.
        With Channel(1)
            .Actif = True
            .Display = True
            .Record = True
        End With

        ' LabCon writes channels 1 to 6 and ATAP channels 1 to 9, so Total_NumberChannels must be
        ' at least 6 or 9; Default_DAQ gives 9 under the "DAQ" category.
        Select Case GEN_Info.SousCategorie
            Case "LabCon"
                'channel 1 and 2
                For i = 1 To 2
                    With Channel(i)
                        If i = 1 Then .Name = "water pump" Else .Name = "oil pump"
                        .TypeMeasure = "flowrate"
                        .Value_U = "cm3/hour"
                    End With
                Next i
                'channel 3 and 4
                For i = 3 To 4
                    With Channel(i)
                        If i = 3 Then .Name = "Pressure A" Else .Name = "Delta P"
                        .TypeMeasure = "pressure"
                        .Value_U = "bar"
                    End With
                Next i
                'Channel 5
                With Channel(5)
                    .Name = "Separator"
                    .TypeMeasure = "fluid level"
                    .Value_U = "frac."
                End With
                'Channel 6
                With Channel(6)
                    .Name = "T"
                    .TypeMeasure = "temperature"
                    .Value_U = "Celsius"
                End With
                For i = 1 To 6
                    With Channel(i)
                        .Actif = True
                        .Cal_Unit = .Value_U
                        ' ConfigIndex becomes i - 1, so LabCon channels get 0..5 and ATAP channels
                        ' 0..8.
                        .ConfigIndex = i - 1
                        ' Cal_a is still 1 and Cal_b 0 here, so Cal_a_SI becomes the unit factor
                        ' itself and Cal_b_SI becomes 0.
                        .Cal_a_SI = .Cal_a * Factor_Unit(.TypeMeasure, .Cal_Unit)
                        .Cal_b_SI = .Cal_b * Factor_Unit(.TypeMeasure, .Cal_Unit)
                    End With
                Next i
            Case "ATAP"
                'channel 1 to 6
                For i = 1 To 6
                    With Channel(i)
                        Select Case i
                            Case 1 : .Name = "Pressure A"
                            Case 2 : .Name = "Delta P"
                            Case 3 : .Name = "Pressure B"
                            Case 4 : .Name = "BP"
                            Case 5 : .Name = "P axial"
                            Case 6 : .Name = "P radial"
                        End Select
                        .TypeMeasure = "pressure"
                        .Value_U = "bar"
                    End With
                Next
                'Channel 7
                With Channel(7)
                    .Name = "Separator"
                    .TypeMeasure = "fluid level"
                    .Value_U = "frac."
                End With
                'Channel 8
                With Channel(8)
                    .Name = "T"
                    .TypeMeasure = "temperature"
                    .Value_U = "Celsius"
                End With
                'Channel 9
                With Channel(9)
                    .Name = "Gasometer"
                    .TypeMeasure = "flowrate"
                    .Value_U = "cm3/hour"
                End With
                For i = 1 To 9
                    With Channel(i)
                        .Actif = True
                        .Cal_Unit = .Value_U
                        .ConfigIndex = i - 1
                        .Cal_a_SI = .Cal_a * Factor_Unit(.TypeMeasure, .Cal_Unit)
                        .Cal_b_SI = .Cal_b * Factor_Unit(.TypeMeasure, .Cal_Unit)
                    End With
                Next i

            ' DarcyCap moves the graph slots up: with 10 channels, display slots are 68..77 and
            ' record slots 78..87, just below the control panels at 88 and 89 set by Default_DAQ.
            Case "DarcyCap"
                For i = 1 To DAQ.Total_NumberChannels
                    Channel(i).I_Data_Display = 67 + i
                    Channel(i).I_Data_Record = 67 + i + DAQ.Total_NumberChannels
                Next i
        End Select

        ' This loop runs after the subcategory overrides so that the factors match each channel's
        ' final TypeMeasure and Value_U.
        DAQ.NumberChannels = 0
        Dim CtrNumber As Short = 0

        For i = 1 To DAQ.Total_NumberChannels
            With Channel(i)

                .Value_UnitFactor = Factor_Unit(.TypeMeasure, .Value_U)
                .Value_Unit_Shift = Shift_Unit(.TypeMeasure, .Value_U, 0)
                If .Actif Then
                    DAQ.NumberChannels = DAQ.NumberChannels + 1

                    ' A channel with ConfigIndex 8 gets its number stored one past iCTR's current
                    ' upper bound; in ATAP, channel 9 has ConfigIndex 8, so iCTR(0) gives UBound 0
                    ' and iCTR becomes 0 to 1 with iCTR(1) = 9. Default_DAQ must have allocated
                    ' iCTR.
                    If .ConfigIndex = 8 Then
                        CtrNumber = UBound(DAQ.iCTR)
                        ReDim DAQ.iCTR(CtrNumber + 1)
                        DAQ.iCTR(CtrNumber + 1) = i
                    End If
                End If
            End With
        Next i

    End Sub
    ''' <summary>
    ''' Sets the channel count by category and subcategory, then the function names, periods, run
    ''' flags and control-panel slots that the other Default_* routines read.
    ''' </summary>
    Private Sub Default_DAQ()
        Dim i As Short
        With DAQ
            .Demo = 0 'normal
            .DAQ_AverageNb = 1000
            .Total_NumberChannels = 4
            ' Under "DAQ": PMD_Multi gives 9 channels per board, so 2 boards give 18, and other
            ' subcategories give 9; under "Two Phase FLow" (matched case-insensitively), DarcyCap
            ' gives 10; any other combination keeps 4.
            Select Case GEN_Info.Categorie
                Case "DAQ"
                    Select Case GEN_Info.SousCategorie
                        Case "PMD_Multi"
                            ' A board count of 0 is raised to 1 so the channel count is never 0
                            ' here.
                            If DAQ.NumberBoards = 0 Then DAQ.NumberBoards = 1
                            .Total_NumberChannels = DAQ.NumberBoards * 9
                        Case Else
                            .Total_NumberChannels = 9
                    End Select
                Case "Two Phase FLow"
                    Select Case GEN_Info.SousCategorie
                        Case "DarcyCap"
                            If DAQ.NumberBoards = 0 Then DAQ.NumberBoards = 1
                            .Total_NumberChannels = 10
                    End Select
            End Select

            .NumberChannels = 1

            .Fonction_Nb = .Total_NumberChannels
            ' Sized to GEN_IndexMax, which must reach the highest slot used: 2*Total+2, or 89 for
            ' DarcyCap.
            ReDim .Fonction_Name(GEN_IndexMax)
            For i = 1 To .Total_NumberChannels
                .Fonction_Name(i) = "channel " & Chr(64 + i) & " display"
                .Fonction_Name(i + .Total_NumberChannels) = "channel " & Chr(64 + i) & " record"
            Next
            ' For DarcyCap with 10 channels, the names at 10 and 20 (the last channel's display
            ' and record) are replaced by the balance names.
            If GEN_Info.SousCategorie = "DarcyCap" Then
                .Fonction_Name(.Total_NumberChannels) = "RS232 balance display"
                .Fonction_Name(.Total_NumberChannels + .Total_NumberChannels) = "RS232 balance record"
            End If

            ReDim .DAQ_indice_Forms(0)
            ReDim .DAQ_indice_Graph(0)
            ReDim .DAQ_indice_LED(0)
            ReDim .INT_indice_Forms(0)
            ReDim .INT_indice_Graph(0)
            ReDim .INT_indice_LED(0)
            ReDim .OFF_indice_Forms(0)
            ReDim .OFF_indice_Graph(0)
            ReDim .OFF_indice_LED(0)
            'display
            .Display_Nb_Total = 100000
            .Display_Nb_Total_F = "0"
            'record
            .Record_Nb_Total = 10000
            .Record_Nb_Total_F = "0"
            'average period
            .Period_Average_U = "s"
            .Period_Average_SI = 1
            .Period_Average_F = "0.000"

            'display period
            .Period_CTR_DAQ = True
            .Period_Display_U = "s"
            .Period_Display_SI = 1
            .Period_Display_F = "0.000"

            .Period_actual_SI = 9999
            .Period_actual_F = "0.000"

            'record period
            .Period_Record_U = "s"
            .Period_Record_SI = 1
            .Period_Record_F = "0.000"

            'Recording time:
            .RecordTime_F = "0.000"
            .RecordTime_U = "s"

            'Time window
            .TimeWindow = False
            .TimeWindow_SI = 60
            .TimeWindow_F = "0.000"

            'record list period
            ReDim .Record_Period_SI(2)
            ReDim .Record_Period_U(2)
            ReDim .Record_Period_F(2)
            ReDim .Record_Period_Time_SI(2)
            ReDim .Record_Period_Time_U(2)
            ReDim .Record_Period_Time_F(2)
            .Record_Period_Auto = False
            .Record_Period_Loop = True
            For i = 0 To 2
                ' With Option Strict Off, True converts to -1, so -(i = 0) is 1 only when i is 0;
                ' periods become 1 s, 10 s and 30 s for i = 0, 1, 2.
                .Record_Period_SI(i) = -(i = 0) - (i = 1) * 10 - (i = 2) * 30
                .Record_Period_U(i) = "s"
                .Record_Period_F(i) = "0.00"
                ' Same pattern for durations: 10 s, 600 s and 3600 s, matching the s, min and hour
                ' units set below (10 s, 10 min, 1 hour).
                .Record_Period_Time_SI(i) = -(i = 0) * 10 - (i = 1) * 10 * 60 - (i = 2) * 60 * 60
                .Record_Period_Time_F(i) = "0.00"
            Next i
            .Record_Period_Time_U(0) = "s"
            .Record_Period_Time_U(1) = "min"
            .Record_Period_Time_U(2) = "hour"

            .Display_Run = False  '- run /stop MENU (button)
            .Display_Pause = False  '- Display - Pause mode
            .Display_Reset = False
            .Record_Record = False  '- Terminer la Routine de Record
            .Record_Pause = False  '- Record - Pause mode
            .Display_PremierPassage = True
            .Record_PremierPassage = True
            .Filename = ""
            .FileNameShort = ""
            ' With 9 channels, the control panels take slots 19 and 20, right after record slots
            ' 10..18.
            .iDisplay_CP = 2 * DAQ.Total_NumberChannels + 1
            .iRecord_CP = 2 * DAQ.Total_NumberChannels + 2

            If GEN_Info.SousCategorie = "DarcyCap" Then
                .iDisplay_CP = 88
                .iRecord_CP = 89
            End If
            ' These names overwrite nothing, since the slots lie past the channel names.
            .Fonction_Name(.iDisplay_CP) = "control panel - display"
            .Fonction_Name(.iRecord_CP) = "control panel - record"

            .Save_Ascii = False

            ' iCTR starts with one element, index 0, so Default_Channel can take its UBound.
            ReDim .iCTR(0) 'initialize
        End With
    End Sub
    ''' <summary>
    ''' Eight bits all set to 1; Value 255 is the same pattern as a number (2^8 - 1).
    ''' </summary>
    Private Sub Default_Digital_IO()
        Dim i As Short
        With Digital_IO
            .NbBit = 8
            ReDim .Bit(.NbBit - 1)
            For i = 0 To 7
                .Bit(i) = 1
            Next i
            .Value = 255
        End With
    End Sub
    ''' <summary>
    ''' Resets every graph slot from the saved template, then sets gradient, frame and font defaults
    ''' for the channel and control-panel slots; Channel and the DAQ slots must already be set.
    ''' </summary>
    Private Sub Default_DisplayGraph()

        Dim i As Short
        Dim Indice_labcon As Integer
        Dim Indice_ATAP As Integer

        For i = 1 To GEN_IndexMax
            ' Each slot starts from GEN_DisplayGraph_Sauvegarde_XY.Clone() and is then hidden.
            VAR_DisplayGraph_XY(i) = GEN_DisplayGraph_Sauvegarde_XY.Clone()
            With VAR_DisplayGraph_XY(i)
                .Visible = False
                .CheckReticule_Visible = False
                .CheckKnots_Visible = False
                .FrameAnalytical_Visible = False
                .FrameSimulation_Visible = False
                .CheckMemory_Visible = False
                .FrameAnalyticalCurves_Visible = False
            End With
        Next
        ' Stores an empty string in place of Nothing so the later subcategory tests compare
        ' against a string.
        If IsNothing(GEN_Info.SousCategorie) Then GEN_Info.SousCategorie = ""
        Select Case GEN_Info.SousCategorie
            Case "LabCon", "ATAP", "DarcyCap"
            Case Else
                VAR_DisplayGraph_XY(1).Visible = True
        End Select


        ' These subcategories mark slots through each channel's own fields, which follow the
        ' DarcyCap offsets; record graphs get a gradient, display graphs do not.
        If GEN_Info.SousCategorie = "PMD_Multi" Or GEN_Info.SousCategorie = "DarcyCap" Then
            For i = 1 To DAQ.Total_NumberChannels
                VAR_DisplayGraph_XY(Channel(i).I_Data_Display).Gradient = False
                VAR_DisplayGraph_XY(Channel(i).I_Data_Record).Gradient = True
            Next
            VAR_DisplayGraph_XY(DAQ.iDisplay_CP).Gradient = False
            VAR_DisplayGraph_XY(DAQ.iRecord_CP).Gradient = True
        Else
            ' Elsewhere, record slots are Total+1..2*Total, which is where Default_Channel puts
            ' them outside DarcyCap.
            For i = (DAQ.Total_NumberChannels + 1) To (2 * DAQ.Total_NumberChannels)
                VAR_DisplayGraph_XY(i).Gradient = True
            Next i
        End If

        VAR_DisplayGraph_XY(1).FrmTop = 0
        VAR_DisplayGraph_XY(1).FrmLeft = 530
        VAR_DisplayGraph_XY(1).FrmHeight = 290
        VAR_DisplayGraph_XY(1).FrmWidth = 290

        ReDim DisplayGraph_MultiAxes(2)

        If GEN_Info.SousCategorie = "PMD_Multi" Then
            ' Control-panel range for PMD_Multi, after the channels' display and record slots: 1 board
            ' (9 channels) gives slots 19 to 20, 2 boards (18 channels) give 37 to 40.
            Indice_labcon = 2 * DAQ.Total_NumberChannels + 1
            Indice_ATAP = 2 * DAQ.Total_NumberChannels + 2 * DAQ.NumberBoards
        Else
            Indice_labcon = 2 * DAQ.Total_NumberChannels + 1
            Indice_ATAP = 2 * DAQ.Total_NumberChannels + 2
        End If
        If GEN_Info.SousCategorie = "DarcyCap" Then
            Indice_labcon = DAQ.iDisplay_CP
            Indice_ATAP = DAQ.iRecord_CP
        End If
        ' Odd slots in the range are display panels and even slots record panels: with 9 channels,
        ' 19 stays without gradient and 20 gets one.
        For i = Indice_labcon To Indice_ATAP
            With VAR_DisplayGraph_XY(i)
                .YFontSize = 8
                .labelY_size = 8
                .FontSize = 8
                ' Of the two labelY_size assignments, this later one is the value kept.
                .labelY_size = 19
                .GridMajor_Y = False
                .GridMajor_X = False
                .Origine = False
                If i Mod 2 = 0 Then
                    .Gradient = True
                End If
            End With
        Next i
        ' For DarcyCap the display panel sits at 88, even, so the Mod 2 rule above gave it a
        ' gradient; these lines clear it again and keep 89 with a gradient.
        If GEN_Info.SousCategorie = "DarcyCap" Then

            VAR_DisplayGraph_XY(DAQ.iDisplay_CP).Gradient = False
            VAR_DisplayGraph_XY(DAQ.iRecord_CP).Gradient = True

        End If
    End Sub

    ''' <summary>
    ''' LED windows are indexed by channel number, not by graph slot; names and units come from
    ''' Channel, so Default_Channel must run first.
    ''' </summary>
    Private Sub default_displayLED()
        Dim i As Short
        For i = 1 To DAQ.Total_NumberChannels
            With VAR_DisplayLED(i)
                ' LEDs stack downward 150 units apart: channel 3 starts at 300.
                .FrmTop = 150 * (i - 1)
                .FrmLeft = 500
                .FrmHeight = 150
                .FrmWidth = 225
                .FrmAspect_Ratio = 0.5
                .Value_U = "Volt"
                .Value_F = "0.000"
                .unit_type = "voltage"
                .Caption = .unit_type
                .Visible = False

                .Value_F = "0.000"
                .Title = "channel " & Chr(64 + i)
            End With
        Next
        ' Only these subcategories copy the channel names and units; others keep "channel A",
        ' "channel B" and so on, with volts.
        Select Case GEN_Info.SousCategorie
            Case "LabCon", "ATAP", "DarcyCap"

                For i = 1 To DAQ.Total_NumberChannels
                    With VAR_DisplayLED(i)
                        .Caption = Channel(i).Name
                        .unit_type = Channel(i).TypeMeasure
                        .Value_U = Channel(i).Value_U
                        .Visible = False
                    End With
                Next i
        End Select
        ' Only LED 1 ends up visible, also after the subcategory loop hid all of them.
        VAR_DisplayLED(1).Visible = True
    End Sub

    ''' <summary>
    ''' Sizes and shows the set-up panel for LabCon and ATAP; other subcategories leave it
    ''' unchanged.
    ''' </summary>
    Private Sub Default_DisplaySetUpPanel()
        With VAR_DisplaySetUpPanel

            Select Case GEN_Info.SousCategorie
                Case "LabCon"
                    '7\  Delta P \ Viscosimetry
                    .Width = 637
                    .Height = 508
                    .Left_Renamed = 373
                    .Top = 0
                    .Visible = True
                Case "ATAP"
                    '7\   Delta P \ Viscosimetry   FOR P and Delta P 
                    .Width = 840
                    .Height = 562
                    .Left_Renamed = 373
                    .Top = 0
                    .Visible = True
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Fills axis captions, units and conversion factors for each channel's display slot, copies
    ''' them to its record slot, and then fills the control-panel slots.
    ''' </summary>
    Private Sub Default_InfoGraph()
        Dim i As Short
        For i = 1 To DAQ.Total_NumberChannels
            With VAR_InfoGraph_XY(Channel(i).I_Data_Display)
                .CaptionX = "time"
                .CaptionY = Channel(i).TypeMeasure
                .UnitX_type = "time"
                .UnitY_type = Channel(i).TypeMeasure
                .UnitX = "s"
                .UnitY = Channel(i).Value_U
                .GraphDefault = True
                ' Names come from DAQ.Fonction_Name(i) by channel number, not by slot, so
                ' DarcyCap's display slot 68 still reads name 1.
                .Title = DAQ.Fonction_Name(i)
                .Name = DAQ.Fonction_Name(i)
                .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
                .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
                .UnitXshift = Shift_Unit(.UnitX_type, .UnitX, 0)
                .UnitYshift = Shift_Unit(.UnitY_type, .UnitY, 0)
            End With
            ' The record slot starts as a copy of the display slot and differs only in Title and
            ' Name, taken from Fonction_Name(i + Total).
            VAR_InfoGraph_XY(Channel(i).I_Data_Record) = VAR_InfoGraph_XY(Channel(i).I_Data_Display).Clone
            VAR_InfoGraph_XY(Channel(i).I_Data_Record).Title = DAQ.Fonction_Name(i + DAQ.Total_NumberChannels)
            VAR_InfoGraph_XY(Channel(i).I_Data_Record).Name = DAQ.Fonction_Name(i + DAQ.Total_NumberChannels)
        Next

        If GEN_Info.SousCategorie = "PMD_Multi" Then
            Dim ind1 As Integer = 2 * DAQ.Total_NumberChannels + 1
            Dim ind2 As Integer = 2 * DAQ.Total_NumberChannels + 2 * DAQ.NumberBoards
            ' PMD_Multi gets two panel slots per board: with 2 boards (18 channels), slots 37..40,
            ' where odd ones are display panels and even ones record panels.
            For i = ind1 To ind2
                With VAR_InfoGraph_XY(i)
                    If i Mod 2 = 0 Then
                        .Title = "control panel - record"
                    Else
                        .Title = "control panel - display"
                    End If
                    .CaptionX = "time "
                    .CaptionY = "Pressure "
                    .UnitX_type = "time"
                    .UnitY_type = "pressure"
                    .UnitX = "s"
                    .UnitY = "bar"
                    .UnitX_Save = "s"
                    .UnitY_Save = "bar"
                    .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
                    .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
                    .UnitXshift = Shift_Unit(.UnitX_type, .UnitX, 0)
                    .UnitYshift = Shift_Unit(.UnitY_type, .UnitY, 0)
                End With
            Next
        Else
            ' Other subcategories have just the two slots iDisplay_CP and iRecord_CP.
            For i = DAQ.iDisplay_CP To DAQ.iRecord_CP
                With VAR_InfoGraph_XY(i)
                    If i = DAQ.iDisplay_CP Then
                        .Title = "control panel - display"
                    Else
                        .Title = "control panel - record"
                    End If
                    .CaptionX = "time "
                    .CaptionY = "Pressure "
                    .UnitX_type = "time"
                    .UnitY_type = "pressure"

                    .UnitX = "s"
                    .UnitY = "bar"
                    .UnitX_Save = "s"
                    .UnitY_Save = "bar"
                    .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
                    .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
                    .UnitXshift = Shift_Unit(.UnitX_type, .UnitX, 0)
                    .UnitYshift = Shift_Unit(.UnitY_type, .UnitY, 0)
                End With
            Next
        End If
    End Sub

    ''' <summary>
    ''' Copies function names into VAR_InfoProperties for slots 1..GEN_IndexMax; DarcyCap takes them
    ''' from TwoPhaseFlow instead of DAQ, so that array must also reach GEN_IndexMax.
    ''' </summary>
    Public Sub Default_InfoProperties()
        Dim i As Short
        If GEN_Info.SousCategorie = "DarcyCap" Then
            For i = 1 To GEN_IndexMax
                VAR_InfoProperties(i).Name = TwoPhaseFlow.Fonction_Name(i)
            Next
        Else
            For i = 1 To GEN_IndexMax
                VAR_InfoProperties(i).Name = DAQ.Fonction_Name(i)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Unlike Default_InfoProperties, this always takes the names from DAQ.Fonction_Name.
    ''' </summary>
    Public Sub Default_InfoPropertiesDarcyCap()
        Dim i As Short
        For i = 1 To GEN_IndexMax
            VAR_InfoProperties(i).Name = DAQ.Fonction_Name(i)
        Next
    End Sub
    ''' <summary>
    ''' Order matters: Default_DAQ fixes counts and slots, Default_Channel needs them, Anot needs
    ''' iRecord_CP, the info, graph and LED defaults need Channel's slots and names, and
    ''' Default_InfoProperties needs Fonction_Name.
    ''' </summary>
    Public Sub ValeursParDefault_DAQ()
        Default_DAQ()
        Default_Channel()
        Default_Digital_IO()
        Default_Anot()
        Default_InfoGraph()
        Default_DisplayGraph()
        default_displayLED()
        Select Case GEN_Info.SousCategorie
            Case "LabCon", "ATAP"
                Default_DisplaySetUpPanel()
            Case Else

        End Select

        Default_InfoProperties()

        Navigation.FirstPassage = True
        Navigation.Flag_Misc = False
    End Sub
    ''' <summary>
    ''' Re-derives the channel-based defaults without Default_DAQ, so the current
    ''' Total_NumberChannels, Fonction_Name and iCTR are kept; Total_NumberChannels must already
    ''' match the new board count.
    ''' </summary>
    Public Sub ValeursParDefault_DAQ_Multi()
        Default_Channel()
        Default_InfoGraph()
        Default_DisplayGraph()
        default_displayLED()
    End Sub
    Public Sub ValeursParDefault_RS232()
    End Sub
    ''' <summary>
    ''' DarcyCap start-up: DAQ and channel defaults first, then the balance and DarcyCap settings;
    ''' the graph and info defaults are not run here.
    ''' </summary>
    Public Sub DarcyCap_ValeursParDefaut()
        Default_DAQ()
        Default_Channel()
        Default_Anot()
        default_displayLED()
        Default_Digital_IO()
        RS232_Balance.Initialize()

        ' GetSetting reads the saved balance name from the program's settings under the
        ' application title and returns the given default when none is stored.
        RS232_Balance.BalanceName = GetSetting(My.Application.Info.Title, "Settings_v8", "DarcyCap_BalanceName", "Metler")

        RS232_Default_balance()
        DarcyCap_Valeurs_Defaut()

        GEN_Info.DTB_Activated = False

        Navigation.FirstPassage = True
        Navigation.Flag_Misc = False
    End Sub

    ''' <summary>The LED windows of the display channels show the channels' new values (one acquisition scan).</summary>
    Public Sub DAQ_Actualise_LED()
        ' DAQ.iDisplay_Array must be allocated (For Each over Nothing throws) and hold channel
        ' numbers, since j indexes both the LED windows and Channel.
        For Each j As Integer In DAQ.iDisplay_Array
            ' Skips LEDs that are hidden or whose window is not open, so only live windows are
            ' redrawn.
            If VAR_DisplayLED(j).Visible And frmVAR_LED(j) IsNot Nothing Then
                VAR_DisplayLED(j).Value_SI = Channel(j).Value_SI
                frmVAR_LED(j).Actualise_Frames()
            End If
        Next
    End Sub

    ''' <summary>A pending annotation goes to the record point just stored, and onto its graph.</summary>
    Public Sub DAQ_Insert_Anot()
        If Anot.Insert Then
            With Anot
                .Ipt(.Nb) = DAQ.Record_Nb
                .X_SI(.Nb) = DAQ.RecordTime_SI
                ' The X position is converted from SI to the graph's X unit as X_SI / UnitXFactor
                ' - UnitXshift; with a factor of 60 and a shift of 0, 120 s plots at 2. The mark
                ' goes at Y = 0.
                If VAR_DisplayGraph_XY(.Indice).Visible Then frmVAR_Graph_XY(.Indice).Add_Anot(.X_SI(.Nb) / VAR_InfoGraph_XY(.Indice).UnitXFactor - VAR_InfoGraph_XY(.Indice).UnitXshift, 0, .Text(.Nb))
                ' Clearing Insert means each request places exactly one annotation; .Nb is not
                ' advanced here.
                .Insert = False
            End With
        End If
    End Sub

End Module
