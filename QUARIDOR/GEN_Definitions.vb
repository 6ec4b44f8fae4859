' Holds the shared definitions of the program: unit conversion factors, tolerances and large limit
' values, custom error numbers, interface colours, index constants for curve arrays, and the
' value-type records for project, sample, fluid, graph, point and curve-fit data. Apart from a few
' Initialize routines and the Clone method, nothing here computes anything. A new record has its
' arrays set to Nothing, so the Initialize routines, or a ReDim by the caller, must run before any
' array is indexed. Assigning a Structure copies its scalar fields but shares its arrays, so every
' structure except ListViewCache_Def implements ICloneable with the same reflection-based Clone,
' which gives the copy its own arrays and nested records. The module-level fields (Indice,
' ListViewCache, the colours, Company and GEN_IndexMax) are single instances that all code reads
' and writes.
Option Strict Off
Option Explicit On
Imports System.Reflection
''' <summary>
''' As a Module, its public members can be reached from anywhere in the project without
''' qualification. Each field below therefore exists once for the whole program, and each Const is
''' folded into its callers at compile time.
''' </summary>
Public Module GEN_Definitions
  ''' <summary>
  ''' Its value persists between calls, and any routine in the project can overwrite it. Inside
  ''' Graph_Anot_def, a field with the same name hides this one.
  ''' </summary>
  Public Indice As Integer ' Indice Loop

  ''' <summary>
  ''' Multiply a length in feet by this to get metres: 10 ft × 0.3048 = 3.048 m. The inch factor
  ''' below works the same way: 2 in × 0.0254 = 0.0508 m.
  ''' </summary>
  Public Const footToMetre As Double = 0.3048
  Public Const inchToMetre As Double = 0.0254
  ''' <summary>
  ''' Multiply a pressure by these to get pascals: 100 psi × 6894.757 = 689475.7 Pa, 1 kg/cm2 gives
  ''' 98066.5 Pa, and 76 cmHg × 1333.22 = 101324.72 Pa.
  ''' </summary>
  Public Const psiToPascal As Double = 6894.757
  Public Const Kgcm2ToPascal As Double = 98066.5
  Public Const cm_HgToPascal As Double = 1333.22
  Public Const darcyToM2 As Double = 1.013249965828E+12

  ''' <summary>
  ''' Rounded to 14 decimals, so it differs from Math.PI by about 3E-15. This matters only where
  ''' results computed with both values are compared exactly.
  ''' </summary>
  Public Const pi As Double = 3.14159265358979

  ''' <summary>
  ''' Each tolerance is named after the power of ten it holds: epsM4 is 1E-04 and epsM30 is 1E-30.
  ''' Even epsM100 is an ordinary normal Double, far above the smallest positive Double of about
  ''' 4.9E-324, so comparisons with it do not hit denormal values.
  ''' </summary>
  Public Const epsM3 As Double = 1.0E-03
  Public Const epsM4 As Double = 1.0E-04
  Public Const epsM6 As Double = 1.0E-06
  Public Const epsM10 As Double = 1.0E-10
  Public Const epsM30 As Double = 1.0E-30
  Public Const epsM100 As Double = 1.0E-100

  ''' <summary>
  ''' All three are finite Doubles far below Double.MaxValue (about 1.8E+308), so comparing against
  ''' them never involves PositiveInfinity. 1E+100 squared (1E+200) and cubed (1E+300) stay finite;
  ''' a fourth power overflows to PositiveInfinity.
  ''' </summary>
  Public Const Infini100 As Double = 1.0E+100 'Define infinite
  Public Const Infini99 As Double = 1.0E+99
  Public Const Infini90 As Double = 1.0E+90

  ''' <summary>
  ''' The message texts are kept in one place, so every caller shows the same wording for
  ''' non-numeric input, values that are too small and unit-factor errors.
  ''' </summary>
  Public Const message1 = "error: non-numeric data"
  Public Const message2 = "error: numerical value too small"
  Public Const MessageErrorUnit As String = "error in unit factor, will continue with 1 check the definition of units"

  ''' <summary>
  ''' Custom numbers for Err.Raise, offset from vbObjectError (-2147221504). Err_NoConvergence is
  ''' -2147220991, and each following constant is one higher, up to Err_Unit at -2147220987. A
  ''' handler tells them apart by comparing Err.Number with these constants.
  ''' </summary>
  Public Const Err_NoConvergence As Integer = vbObjectError + 513 ' No convergence or conditions failed
  Public Const Err_ZeroMobility As Integer = vbObjectError + 514 ' No solution because of the zero mobility for one component
  Public Const Err_NegativeFlowRate As Integer = vbObjectError + 515 ' Flow rate relative with a phase or component is negative
  Public Const Err_Divers As Integer = vbObjectError + 516 ' Divers errors
  Public Const Err_Unit As Integer = vbObjectError + 517 ' unit Error

  ''' <summary>
  ''' Cache state of the list views of the fit forms (switched off when a fit is validated).
  ''' </summary>
  Structure ListViewCache_Def
    Dim Active As Boolean
  End Structure
  ''' <summary>
  ''' The one instance for the whole program. A new Boolean is False, so the cache starts inactive
  ''' until some code sets Active.
  ''' </summary>
  Public ListViewCache As ListViewCache_Def

  ''' <summary>
  ''' Equal to False and True; they can be used anywhere a Boolean is expected, including in other
  ''' Const expressions.
  ''' </summary>
  Public Const FAUX As Boolean = False
  Public Const VRAI As Boolean = True

  ''' <summary>
  ''' Rows of the Value arrays (Analytical_Value, EditPoints_Value, Values_SI...): X, Y, point code.
  ''' </summary>
  Public Const Value_X As Integer = 1
  Public Const Value_Y As Integer = 2
  Public Const Value_Code As Integer = 3

  ''' <summary>
  ''' Curve kinds: first index of the LineColor/SymColor/SymStyle... arrays of a DisplayGraph.
  ''' </summary>
  Public Enum Variable
    ''' <summary>
    ''' The values 0 to 4 match the first bound of the six style arrays that displaygraph.Initialize
    ''' sizes as (4, 2), so a member can index them directly. For example,
    ''' LineColor(Variable.Optimized, 0) reads row 4.
    ''' </summary>
    Editpoints = 0
    Analytical = 1
    SImulation = 2
    CurveBackUp = 3
    Optimized = 4
  End Enum

  ''' <summary>
  ''' Graph index of the injected volume vs time (VAR_DataPoints / VAR_EditPoints), through which
  ''' TPF and DISP turn time into pore volumes (Indice = 15 in TPF_Simul_Graph, DISP_Gestion_Graphs).
  ''' </summary>
  Public Enum E_VAR
    V_TIME = 15
  End Enum

  ''' <summary>
  ''' Test types, compared with the graph index (Indice) in GEN_Combo_TimeUnit_Select.
  ''' </summary>
  Public Enum E_TestType
    ''' <summary>
    ''' Members 1 to 42 are consecutive and distinct; the dispersion members at the end reuse some
    ''' of these numbers.
    ''' </summary>
    TPF_Tempe_in_Comprehensive = 1
    TPF_Tempe_in_Steady_State = 2
    TPF_Tempe_in_Unsteady_State = 3
    TPF_Tempe_Gas_out_Gas_sat = 4
    TPF_Tempe_Gas_out_Water_sat = 5
    TPF_Tempe_In_in_Grav_Gas_fixed = 6
    TPD_Pc_Gas = 7
    TPD_Pc_Gas_In_in_Grav = 8
    TPD_Pc_Gas_In_in_Grav_Water_sat = 9
    TPD_Pc_Gas_Out_in_Grav = 10
    TPD_Pc_Gas_Out_in_Grav_Gas_sat = 11
    TPD_Pc_KrG_Out_in_Grav_Water_sat = 12
    TPD_75pc_Pc_KrG_KrW_se_Gas = 13
    TPD_75pc_Pc_Kr_se_Gas = 14
    TPD_Pc_Kr_Gas_Flooding = 15
    TPD_Pc_Kr_Gas_In_in_Gravity = 16
    TPD_Pc_Kr_Gas_Out_in_Gravity = 17
    TPD_Comprehensive_ZallelioTests = 18
    TPD_Pc_HYSTERESIS_KRG = 19
    TPD_Pc_HYSTERESIS_KRW = 20
    TPD_Pc_KR_EndPoint = 21
    TPD_Pc_KR_IMBI = 22
    TPD_Pc_KR_DISPLACEMENT = 23
    TPD_Pc_KrG_Brush_Graph = 24
    TPD_Pc_KrO_Brush_graph = 25
    USS_to_SS_Gas_in_Gravity = 26
    Unstable_Gas_In_in_Gravity = 27
    Unstable_Gas_Out_in_Gravity = 28
    Unstable_Gas_Gas_in_Drainage = 29
    Unstable_Gas_Gas_in_Drainage_Large = 30
    Unstable_Gas_Out_in_Drainage = 31
    USSTPD_SwPc = 32
    Unstable_Gas_Gas_Out_in_Brush = 33
    Unstable_Gas_Gas_In_Drainage_no_Grav = 34
    TPF_Siphon_Dia1_or_Dia2 = 35
    TPF_RPI_dia1_or_dia2 = 36
    TPF_holdback_dia1_or_dia2 = 37
    Unstable_Gas_In_Drainage_no_Grav = 38
    USS_to_SS_Gas_One_phase_Under_Pressure = 39
    Test_Spontaneous_Imbibition_Sw_evolution = 40
    TPF_Drainage_Calibration_Transient = 41
    USS_VacOwater_Imb_1D_grav = 42
    ' Dispersion: its time graphs (1 and its copies 5, 7, 9, 15, 17 in DISP_Default_InfoGraph; GEN_IndexMax
    ' is 17 there); 4 already has the pore-volume time axis.
    Diffusion_Reservoir = 1
    Diffusion_Rock_Sample = 5
    Geiger_Saturation = 7
    Geiger_Drainage = 9
    Geiger_Imbibition = 15
    Geiger_Brush_Graph = 17
    AAA = 4
  End Enum

  ''' <summary>
  ''' Color cannot be a Const, so these are module fields. Assigning one at run time changes the
  ''' colour for every later reader. FromArgb with three arguments always gives an opaque colour
  ''' (alpha 255).
  ''' </summary>
  Public Color_Write As System.Drawing.Color = System.Drawing.Color.White
  Public Color_Read_Only As System.Drawing.Color = System.Drawing.Color.LightGray
  Public Color_Calculate As System.Drawing.Color = System.Drawing.Color.FromArgb(253, 170, 78)
  Public Color_Accept As System.Drawing.Color = System.Drawing.Color.FromArgb(190, 255, 255)
  Public Color_Parameter As System.Drawing.Color = System.Drawing.Color.FromArgb(255, 224, 190)
  Public Color_Stop As System.Drawing.Color = System.Drawing.Color.FromArgb(255, 192, 191)
  Public Color_Data As System.Drawing.Color = System.Drawing.Color.FromArgb(244, 236, 255)
  Public Color_Data_Button As System.Drawing.Color = System.Drawing.Color.FromArgb(192, 191, 255)
  Public Color_EditFit As System.Drawing.Color = System.Drawing.Color.FromArgb(254, 253, 194)
  Public Color_EditFit_Button As System.Drawing.Color = System.Drawing.Color.FromArgb(255, 255, 119)
  Public Color_Graph_XY As System.Drawing.Color = System.Drawing.Color.FromArgb(214, 254, 253)
  Public Color_BackColor_Graphs As System.Drawing.Color = System.Drawing.Color.LightGray
  Public Color_Simul As System.Drawing.Color = System.Drawing.Color.FromArgb(255, 223, 220)
  Public Color_Experiment As System.Drawing.Color = System.Drawing.Color.LightGray
  Public Color_Optim As System.Drawing.Color = System.Drawing.Color.FromArgb(255, 239, 200)
  Public Color_Home As System.Drawing.Color = System.Drawing.Color.FromArgb(101, 147, 157)

  Public Color_Red As System.Drawing.Color = System.Drawing.Color.Red
  Public Color_Black As System.Drawing.Color = System.Drawing.Color.Black
  Public Color_Blue As System.Drawing.Color = System.Drawing.Color.Blue

  Public Const COMMON_APPDATA = 35
  Public Const COMMON_DOCUMENTS = 46
  Public Const LOCAL_APPDATA = 28
  Public Const APPDATA = 26
  ''' <summary>
  ''' A bare file name with no folder; a full path has to be built by combining it with a directory.
  ''' </summary>
  Public Const ConfFileName = "quaridor.conf"

  ''' <summary>
  ''' The record stored in the module-level Company field. Its Clone copies strings, Dates and
  ''' Booleans directly; the only reference field that is not a string is the PictureBox below.
  ''' </summary>
  Structure NewCompany
    Implements ICloneable

    Dim Company_Properties As String

    Dim Password As String
    Dim Password_demo As String
    Dim Login As String
    Dim Email As String

    Dim LicenseType As String
    Dim Verify_Password As String
    Dim Message_Password As String
    Dim LoginIsActive As Boolean

    Dim Message_Expiration As String
    Dim Expiration As Date
    Dim Modules As String
    Dim Verify_Expiration As String

    ''' <summary>
    ''' PictureBox has no public parameterless Clone, so Clone copies this reference, and the
    ''' original and the copy then point to the same control.
    ''' </summary>
    Dim Logo_Licenced As System.Windows.Forms.PictureBox
    Dim Logo_Width As Integer
    Dim Logo_Height As Integer

    Dim Program_Stop As Boolean

    Dim Warning As Date
    Dim ActivationType As String

    ''' <summary>
    ''' Builds a field-by-field copy by reflection, so the same body works unchanged in every
    ''' structure. It creates a default instance, then takes each public field that holds a value
    ''' and either clones it (strings, arrays, nested ICloneable structures) or copies it as it is.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
      ' Activator returns the new default instance already boxed, and CType to ValueType keeps it
      ' boxed. SetValue below must work on this box: setting a field on an unboxed local structure
      ' would change a temporary copy and leave Obj at its defaults.
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      ' GetFields without binding flags returns the public fields, and every Dim in a Structure is
      ' public, so every data field is visited. A Private field added later would be skipped and
      ' left at its default.
      For Each Fld1 In Me.GetType.GetFields
        ' Value-type fields come back boxed and are never Nothing, so only unassigned strings,
        ' arrays or Object fields are skipped. Those stay Nothing in the copy, because
        ' CreateInstance already left them so, and skipping them also avoids calling Clone on
        ' Nothing.
        If Fld1.GetValue(Me) IsNot Nothing Then
          ' The lookup uses the declared field type. String, every array type and the nested
          ' structures have a public Clone, so they are cloned; Boolean, Double, Date, Color and
          ' enum fields are copied by value. The .Clone() call on the Object from GetValue is
          ' late-bound, which compiles only because Option Strict is Off. Array.Clone copies one
          ' level, so arrays of numbers, colours or strings become independent: changing
          ' Values_SI(1, 5) in the copy leaves the original unchanged.
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      ' Returns the box typed as Object. Callers must CType or DirectCast it back to the structure
      ' to unbox it; that copies the scalar fields once more but keeps the cloned arrays.
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' Eight Short fields in the order year, month, day of week, day, hour, minute, second,
  ''' milliseconds. VB structures use sequential layout by default, so they occupy 16 bytes in that
  ''' order.
  ''' </summary>
  Structure SystemTime
    Implements ICloneable

    Dim wYear As Short
    Dim wMonth As Short
    Dim wDayOfWeek As Short
    Dim wDay As Short
    Dim wHour As Short
    Dim wMinute As Short
    Dim wSecond As Short
    Dim wMilliseconds As Short

    ''' <summary>
    ''' Every field is a Short, so GetRuntimeMethod never finds a Clone, and each value is copied
    ''' directly. The result equals a plain assignment.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' Mostly Boolean flags, which are False in a new instance, plus a few counters and strings. The
  ''' three arrays Feuille_Visible, Table_OptimInterpol_Visible and Flag_BackUpCurve start as
  ''' Nothing, because this structure has no Initialize routine.
  ''' </summary>
  Structure Navigation_Def
    Implements ICloneable

    Dim TPF_Change_Fit As Boolean
    Dim Flag_OpeningProject As Boolean
    Dim PUR_Data_Validated As Boolean
    Dim Flag_Initialization As Boolean

    Dim DTB_OpenFile As Boolean
    Dim DTB_ErrorFile As Boolean

    Dim ListIndex As Integer
    Dim Feuille_Nb As Integer
    ''' <summary>
    ''' Stays Nothing until it is dimensioned, and Clone leaves it Nothing in the copy until then.
    ''' Once it is allocated, each copy gets its own Boolean array.
    ''' </summary>
    Dim Feuille_Visible() As Boolean
    Dim Feuille_Focus As Integer

    Dim Table_OptimInterpol_Visible() As Boolean
    Dim SStab As Integer

    Dim Cancel As Boolean
    Dim Modif As Boolean
    Dim SuccesGetData As Boolean
    Dim Succes_SplinesFit As Boolean

    Dim Moteur As Boolean
    Dim Flag_ModifGraph_TeeChart As Boolean

    Dim Flag_Misc As Boolean 'Modif for sample from diameter

    Dim FirstPassage As Boolean
    Dim Flag_Add As Boolean
    Dim Flag_Remove As Boolean
    Dim Flag_Gomme As Boolean

    Dim Flag_Move_Pts As Boolean 'Special to move the editpoints or dataponts or profils[] with the mouse
    Dim Flag_tcMarksTip_Disabled As Boolean

    ''' <summary>
    ''' A String array, despite the Flag prefix. Clone gives the copy its own array holding the same
    ''' strings.
    ''' </summary>
    Dim Flag_Move_Pts_Graph_XY As String()
    Dim FlagCallMoteur As Boolean

    Dim FlagBigFile_Warning As Boolean
    Dim Retour_DataPoints As Boolean
    Dim Retour_Gen_Info As Boolean
    Dim Retour_SampleFluids As Boolean
    Dim Retour_centriExperiment As Boolean

    Dim Warning_Fluids_Fait As Boolean

    Dim Flag_TestValidate As Boolean
    Dim Flag_ActualiseFrames As Boolean
    Dim Flag_DisplayGraph As Boolean

    Dim Flag_SaveAs As Boolean

    Dim Flag_Simul_StepPause As Boolean
    Dim Flag_Simul_StepContinue As Boolean
    Dim Flag_Simul_Stop As Boolean
    Dim Flag_Simul_Continue As Boolean
    Dim Flag_Simul_Pause As Boolean
    Dim Flag_Simul_Adjust As Boolean
    Dim Flag_Simul_Premier_Dt As Boolean

    Dim Flag_Optim As Boolean
    Dim Flag_OptimStop As Boolean
    Dim Flag_ErrMessageDone As Boolean
    Dim Flag_Succes As Boolean
    Dim Flag_Stop As Boolean
    Dim Flag_ModifyData As Boolean

    Dim Flag_Load As Boolean
    Dim Flag_exit As Boolean
    ''' <summary>
    ''' Short rather than Boolean, so these can hold any value from -32768 to 32767, not just on or
    ''' off.
    ''' </summary>
    Dim Flag_KeyShift As Short
    Dim Flag_KeyCode As Short

    Dim Reticule_GraphType As String
    Dim Reticule_Focus As Integer
    Dim Reticule_Value As Double
    Dim Reticule_SI As Double
    Dim Fit_Asked As Boolean

    Dim Correction_Erreur As Boolean
    Dim Correction_Erreur_message As String
    Dim Correction_Actualisation_Asked As Boolean

    Dim Modif_bloctimes As Boolean
    Dim Modif_ExperimentType As Boolean
    Dim Modif_SampleFluids As Boolean

    Dim Flag_BackUpCurve() As Boolean
    Dim Flag_PDOS_PtheoOnGraph As Boolean

    Dim Flag_Unload_Feuilles As Boolean

    Dim Flag_ASCII_BackUp_File As Boolean
    ''' <summary>
    ''' Declared without As, so with Option Strict Off its type is Object. Clone checks the declared
    ''' type, and Object has no public Clone, so the reference is copied even when the value is an
    ''' array or collection; both copies then share it.
    ''' </summary>
    Dim Stack_ASCII_BackUp_File

    Dim Preferences As String

    ''' <summary>
    ''' Here the reference-typed fields are the Strings, the three arrays and the Object field. The
    ''' arrays are copied, the strings are returned unchanged by String.Clone, and the Object is
    ''' shared.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' Two sets of four edges held as Doubles (a _Temp set and a set without suffix) plus four
  ''' Integers with an N prefix. Nothing in this structure copies one set into another.
  ''' </summary>
  Structure SaveZoom_Def
    Implements ICloneable

    Dim Zoom_Enabled As Boolean
    Dim Zoom_ReZoom As Boolean
    Dim Zoom_Top_Temp As Double

    Dim Zoom_Left_Temp As Double
    Dim Zoom_Bottom_Temp As Double
    Dim Zoom_Right_Temp As Double
    Dim Zoom_Top As Double
    Dim Zoom_Left As Double
    Dim Zoom_Bottom As Double
    Dim Zoom_Right As Double
    Dim Zoom_NTop As Integer
    Dim Zoom_NLeft As Integer 'adds VB 070507
    Dim Zoom_NBottom As Integer 'adds VB 070507
    Dim Zoom_NRight As Integer 'adds VB 070507

    ''' <summary>
    ''' Every field is a Boolean, Double or Integer, so this Clone gives exactly what assigning the
    ''' structure gives.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' Project-wide record of descriptive text, dates, folders, file names, graph export settings and
  ''' autosave state. Some quantities are held as a Double ending _SI next to Strings ending _F and
  ''' _U, and nothing in this structure converts between them.
  ''' </summary>
  Structure GEN_Info_Def
    Implements ICloneable

    Dim Type_Software As String 'GN
    Dim IsReadOnly As Boolean
    Dim Categorie As String 'GI
    Dim SousCategorie As String
    Dim Date_Today As String 'GI

    Dim Version As Short 'GN
    Dim SousVersion As Short 'GN
    Dim Build As Short 'GN
    Dim Revision As Short 'GN
    Dim Control_version As Integer

    Dim NomProjet As String 'GI
    Dim NomProjetShort As String 'GN
    Dim Customer As String
    Dim warning_date As Date
    Dim expiration_date As Date

    Dim Nombre_Total_Feuilles As Integer 'GN
    Dim VersionLight As Boolean

    Dim DTB_Activated As Boolean
    Dim DTB_FileType As String
    Dim DTB_current_Dir As String
    Dim DTB_current_Name As String
    Dim DTB_current_NameShort As String
    Dim DTB_local_Dir As String
    Dim DTB_local_Name As String
    Dim DTB_local_NameShort As String
    Dim DTB_network_Dir As String
    Dim DTB_network_Name As String
    Dim DTB_network_NameShort As String
    Dim DTB_customized_Dir As String
    Dim DTB_customized_Name As String
    Dim DTB_customized_NameShort As String

    Dim DTB_Permeability_F As String
    Dim DTB_Permeability_U As String
    Dim DTB_Mean_Radius_F As String

    Dim Client As String
    Dim Series_Reference As Integer
    Dim Unconsolidated As Boolean
    Dim DoublePorosity As Boolean
    Dim TypeOfRock As String
    Dim RockType As String
    Dim Date_Experiment As Date
    Dim Date_Interpretation As Date
    Dim Date_Temps_Zero As Date
    Dim Date_Zero_Raw_Data As Date
    Dim Year_Renamed As Integer
    Dim Experimentator As String
    Dim Well As String
    Dim Depth_from_SI As Double
    Dim Depth_from_F As String
    Dim Depth_to_SI As Double
    Dim Depth_to_F As String
    Dim Depth_U As String
    Dim Depth_Type As String

    Dim SampleName As String
    Dim SampleNb As String
    Dim comments As String
    Dim Location As String
    Dim Formation As String
    Dim Drilling_Fluid As String
    Dim AppliedStress_SI As Double
    Dim AppliedStress_U As String
    Dim AppliedStress_F As String

    Dim ExperimentalTemp_SI As Double
    Dim ExperimentalTemp_U As String
    Dim ExperimentalTemp_F As String
    Dim Dir_Cyd As String
    Dim Dir_DAQ As String
    Dim Dir_Ascii As String
    Dim Dir_Report As String
    Dim Dir_Model As String
    Dim DirExport As String
    Dim DirExport_Graph As String
    Dim Dir_AutoSave As String
    ''' <summary>
    ''' VBFixedArray records the size (indices 0 to 2, three elements) only for FileGet and FilePut.
    ''' It allocates nothing, so FileAutoSave stays Nothing until Initialize runs.
    ''' </summary>
    <VBFixedArray(2)> Dim FileAutoSave() As String
    Dim File_Model As String
    Dim File_ModelShort As String
    Dim FileExport As String
    Dim FileExportShort As String
    Dim FileGetData As String
    Dim FileAscii As String
    Dim FileReport As String
    Dim FileAsciiShort As String

    ''' <summary>
    ''' The count is kept apart from HistoryFile, and nothing here ties NHistory to the array's
    ''' upper bound.
    ''' </summary>
    Dim NHistory As Integer
    Dim HistoryFile() As String

    Dim Time_VP_validated As Boolean
    Dim Time_VP_Rate As Double
    Dim RefLength_SI As Double
    Dim Ref_Reynolds_SI As Double

    Dim Graph_PrintPreview As Boolean
    Dim GraphExport_Clip As Boolean
    Dim GraphExport_Clip_Type As String
    Dim GraphExport_File As Boolean
    Dim GraphExport_File_Type As String
    Dim GraphExport_JPEG_Quality As Integer
    Dim GraphExport_JPEG_Speed As Boolean
    Dim GraphExport_JPEG_Gray As Boolean
    Dim GraphExport_JPEG_SizeH As Integer
    Dim GraphExport_JPEG_SizeV As Integer
    Dim GraphExport_JPEG_Proportional As String
    Dim GraphExport_FileSize As Integer
    Dim Printer_Default As String

    Dim Balise_Get_Nb As Integer
    ''' <summary>
    ''' Two-dimensional String arrays. Clone copies each one whole, so rows and columns changed in a
    ''' copy do not affect the original.
    ''' </summary>
    Dim balise_Get(,) As String
    Dim balise_all(,) As String

    Dim Main_Width As Integer
    Dim Main_Height As Integer

    ''' <summary>
    ''' The count and the array are separate fields, so whether they agree depends on the code that
    ''' fills them.
    ''' </summary>
    Dim BlocTimes_Nb As Integer
    Dim BlocTimes_T() As Double

    Dim AutoSaveFlag As Boolean
    Dim AutosaveKeepFile As Boolean
    Dim AutoSaveInterval_SI As Double
    Dim AutoSaveInterval_U As String
    Dim AutoSaveLastSave As Double
    Dim AutoSaveSavingFile As Boolean
    ''' <summary>
    ''' Public here has the same effect as Dim. StringBuilder has no public Clone, so Clone gives
    ''' the copy the same builder, and text appended through either copy appears in both.
    ''' </summary>
    Public SaveStringFile As System.Text.StringBuilder

    ''' <summary>
    ''' Allocates FileAutoSave with three slots, indices 0 to 2, to match the VBFixedArray size.
    ''' ReDim without Preserve is used, so calling it again discards any stored file names.
    ''' </summary>
    Public Sub Initialize()
      ReDim FileAutoSave(2)
    End Sub

    ''' <summary>
    ''' Dates and the Short version fields are copied by value. FileAutoSave, HistoryFile and both
    ''' balise arrays become separate arrays in the copy, but only if they were allocated first.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' One Boolean array for each kind of data or fit, all Nothing in a new instance, since this
  ''' structure has no Initialize routine.
  ''' </summary>
  Structure FlagOpenSave
    Implements ICloneable

    Dim Datapoints() As Boolean
    Dim Datapoints_Added() As Boolean
    Dim EditPoints() As Boolean
    Dim InfoGraph_XY() As Boolean
    Dim DisplayGraph_EditPoints() As Boolean
    Dim InfoGraph_EditPoints() As Boolean
    Dim InfoProperties() As Boolean
    Dim DisplayGraph_XY() As Boolean

    Dim SplinesFit() As Boolean
    Dim SplinesFit_Linear() As Boolean
    Dim SplinesInterpol() As Boolean
    Dim POWERFIT() As Boolean
    Dim MODPOWERFIT() As Boolean
    Dim LETFIT() As Boolean
    Dim PcLETFIT() As Boolean
    Dim LOGXFIT() As Boolean
    Dim LogbetaFit() As Boolean
    Dim BIEXPFIT() As Boolean
    Dim Biexp_multi() As Boolean
    Dim PARABOLEFIT() As Boolean
    Dim Splines_Multi() As Boolean
    Dim HyperbolicFit() As Boolean
    ''' <summary>
    ''' Each allocated array is cloned, so flags changed in the copy do not reach the original;
    ''' unallocated arrays stay Nothing.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ' GS : GRAIN_SIZE
  Structure Sample_def
    Implements ICloneable

    ''' <summary>
    ''' Most sample quantities appear as a Double ending _SI beside a String ending _F and a unit
    ''' String. Length and diameter each have several such sets, and nothing in this structure keeps
    ''' them consistent.
    ''' </summary>
    Dim Name As String
    Dim Heterogeneity As String
    Dim Heterogeneity_Pc As Boolean
    Dim Option_Section As String
    Dim Geometrie As String
    Dim Sample_Spherical_from_Diameter As Boolean
    Dim Sample_Other_from_Diameter As Boolean
    Dim Total_Volume_SI As Double
    Dim Sample_Vol_SI As Double
    Dim Sample_Vol_rectangular_F As String
    Dim Sample_Vol_rectangular_U As String
    Dim Sample_Vol_spherical_F As String
    Dim Sample_Vol_spherical_U As String
    Dim Sample_Vol_other_F As String
    Dim Sample_Vol_other_U As String

    'CR_PR
    Dim Length_SI As Double
    Dim Length_F As String
    Dim UnitLength As String
    'CT_PR
    Dim Length_x_SI As Double
    Dim Length_y_SI As Double
    Dim Length_z_SI As Double
    Dim Length_x_F As String
    Dim Length_y_F As String
    Dim Length_z_F As String
    Dim UnitLength_Rect As String
    'Autres
    Dim Length_Other_SI As Double
    Dim Length_Other_F As String
    Dim UnitLength_Other As String

    'CR_PR
    Dim Diameter_SI As Double
    Dim Diameter_F As String
    Dim UnitDiameter As String
    'sphérique
    Dim Diameter_Spherical_SI As Double
    Dim Diameter_Spherical_F As String
    Dim UnitDiameter_Spherical As String
    'Autres
    Dim Diameter_Other_SI As Double
    Dim Diameter_Other_F As String
    Dim UnitDiameter_Other As String

    'CR_PR
    Dim Section_SI As Double
    Dim Section_F As String
    Dim UnitSection As String

    Dim Porosity_SI As Double
    Dim Porosity_F As String
    Dim UnitPorosity As String

    Dim Permeability_Abs_SI As Double
    Dim Permeability_Abs_F As String
    Dim Permeability_Abs_U As String

    Dim Permeability_SI As Double
    Dim Permeability_F As String
    Dim UnitPermeability As String

    Dim PoreVolume_SI As Double
    Dim PoreVolume_F As String
    Dim UnitPoreVolume As String

    Dim Permeability_Average_SI As Double
    Dim Permeability_Average_F As String
    Dim Permeability_Average_U As String

    Dim Porosity_Average_SI As Double
    Dim Porosity_Average_F As String
    Dim Porosity_Average_U As String

    'NMR
    Dim Granular As Boolean

    Dim Mass_SI As Double
    Dim Mass_F As String
    Dim Mass_U As String

    dim Grain_Density_SI as Double
    dim Grain_Density_F as String
    dim Grain_Density_U As String

    Dim Mean_Diameter_SI As Double
    Dim Mean_Diameter_F As String
    Dim Mean_Diameter_U As String

    ''' <summary>
    ''' Declared as a Double, so it can hold values beyond the Integer limit of about 2.1E+9, and it
    ''' also accepts fractional values.
    ''' </summary>
    Dim Number_grains As Double

    Dim Mass_dry_SI As Double
    Dim Mass_dry_F As String
    Dim Mass_dry_U As String

    Dim Mass_wet_SI As Double
    Dim Mass_wet_F As String
    Dim Mass_wet_U As String

    ''' <summary>
    ''' Apart from Booleans and Doubles, every field is a String, and String.Clone returns the same
    ''' immutable string. The copy is therefore the same as a plain assignment.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' Type selectors are held as free text, followed by three Boolean switches and a set of value,
  ''' text and unit triples. The Calc switches are only stored here; nothing in this structure
  ''' computes viscosity, density or compressibility.
  ''' </summary>
  Structure Fluid_Def
    Implements ICloneable

    Dim Name As String
    Dim Type_Fluid As String 'Gas  or   Liquid
    Dim Type_Liquid As String 'Oil  or   Condensat  or   Water_Generic  or   User_Defined                                      'CR_PR
    Dim Type_Gas As String 'Dry  or   Air  or   User_Defined
    Dim Gas_PVT As String 'Generic  or   Computed  or   User_Defined
    Dim Ref_NonRef As String

    Dim CalcViscosity As Boolean
    Dim CalcDensity As Boolean
    Dim CalcCompressibility As Boolean

    Dim Viscosity_SI As Double
    Dim Viscosity_F As String
    Dim Viscosity_U As String

    Dim Density_SI As Double
    Dim Density_F As String
    Dim Density_U As String
    Dim Compressibility_SI As Double
    Dim Compressibility_F As String
    Dim Compressibility_U As String
    'user defined only
    Dim Compressibility_Factor As Double
    Dim Compressibility_Factor_F As String

    Dim Temperature_SI As Double
    Dim Temperature_F As String
    Dim Temperature_U As String

    Dim Density_Average_SI As Double
    Dim Density_Average_F As String
    Dim Density_Average_U As String

    Dim Viscosity_Average_SI As Double
    Dim Viscosity_Average_F As String
    Dim Viscosity_Average_U As String

    Dim Pressure_SI As Double
    Dim Pressure_F As String
    Dim Pressure_U As String

    'User_Defined_Liquid
    Dim Salinity_SI As Double
    Dim Salinity_F As String
    Dim Salinity_U As String

    ''' <summary>
    ''' Holds only Booleans, Doubles and Strings, so Clone returns what a simple assignment would.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' ligne() holds one String per element. AsciiNbRows and AsciiNbCols are stored apart from it and
  ''' are not checked against its length here.
  ''' </summary>
  Structure Ascii_Param
    Implements ICloneable

    Dim AsciiSeparator As String 'ASCII
    Dim AsciiNbCols As Integer
    Dim AsciiNbRows As Integer
    Dim ligne() As String

    ''' <summary>
    ''' Clones ligne(), so adding or replacing lines in the copy leaves the original's array
    ''' unchanged.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' Spline fit settings and results in one record. FilePoints(,), Coef(), Coef_2D(,) and XNoeuds()
  ''' are Nothing until sized, and NbPoints, NbNoeuds and NbCoef are stored separately from those
  ''' arrays.
  ''' </summary>
  Structure SplinesFit
    Implements ICloneable

    Dim Default_Renamed As Boolean
    Dim NbPoints As Integer
    Dim FilePoints(,) As Double
    Dim LogScale As Boolean
    Dim Logscale_Reverse As Boolean

    Dim Base As Double
    Dim Degree As Integer
    Dim NbNoeudsVisibles As Integer
    Dim Level_Contraintes As Integer
    Dim nHard As Integer
    Dim TypeContrainte As String

    Dim MinMax_X_Given As Double
    Dim MinMax_Y_Given As Double
    Dim MinMax_X_Given_F As String
    Dim MinMax_Y_Given_F As String
    Dim TypeSlope As String

    Dim Check_Curvature As Boolean
    Dim TypeCurvature As String

    Dim Check_FirstPoint_Value As Boolean
    Dim TypeFirstPoint As String
    Dim FirstPoint_Value_Given As Double
    Dim FirstPoint_Value_Given_F As String

    Dim Check_FirstPoint_Deriv As Boolean
    Dim FirstPoint_Deriv_Given As Double
    Dim FirstPoint_Deriv_Given_F As String
    Dim FirstPoint_Deriv_Range_Given As Double
    Dim FirstPoint_Deriv_Range_Given_F As String

    Dim Check_LastPoint_Value As Boolean
    Dim TypeLastPoint As String
    Dim LastPoint_Value_Given As Double
    Dim LastPoint_Value_Given_F As String

    Dim Check_LastPoint_Deriv As Boolean
    Dim LastPoint_Deriv_Given As Double
    Dim LastPoint_Deriv_Given_F As String
    Dim LastPoint_Deriv_Range_Given As Double
    Dim LastPoint_Deriv_Range_Given_F As String

    Dim FirstPoint_Values_SI As Double
    Dim FirstPoint_Deriv_SI As Double
    Dim FirstPoint_Deriv_Range_SI As Double
    Dim LastPoint_Values_SI As Double
    Dim LastPoint_Deriv_SI As Double
    Dim LastPoint_Deriv_Range_SI As Double

    Dim MinMax_X_SI As Double
    Dim MinMax_Y_SI As Double

    Dim Validated As Boolean
    Dim Korder As Integer
    Dim NbNoeuds As Integer
    Dim NbCoef As Integer
    Dim Coef() As Double
    Dim Coef_2D(,) As Double
    Dim XNoeuds() As Double
    Dim TableFormat_Knots_F As String
    Dim TableFormat_Coeff_F As String

    Dim FirstX_Values_SI As Double
    Dim LastX_Values_SI As Double

    ''' <summary>
    ''' Copies all four arrays, so a copy taken before a refit keeps the old knots and coefficients
    ''' even if the original's arrays are later rewritten or re-dimensioned.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' Each of the X, Y and Z axes has a unit type, a unit, a saved unit, a factor and a shift. No
  ''' conversion is applied here, so how factor and shift combine is fixed by the code that reads
  ''' them.
  ''' </summary>
  Structure InfoGraph
    Implements ICloneable

    Dim GraphDefault As Boolean
    Dim Name As String
    Dim CaptionX As String
    Dim CaptionY As String
    Dim Title As String
    Dim CaptionX_Modif_XY As Boolean
    Dim CaptionY_Modif_XY As Boolean
    Dim Title_Modif_XY As Boolean
    Dim CaptionX_Modif_EditPoints As Boolean
    Dim CaptionY_Modif_EditPoints As Boolean
    Dim Title_Modif_EditPoints As Boolean
    Dim UnitX_type As String
    Dim UnitY_type As String
    Dim UnitZ_Type As String
    Dim UnitX As String
    Dim UnitY As String
    Dim UnitZ As String
    Dim UnitX_Save As String
    Dim UnitY_Save As String
    Dim UnitZ_Save As String
    Dim UnitXFactor As Double
    Dim UnitYFactor As Double
    Dim UnitZFactor As Double
    Dim UnitXshift As Double
    Dim UnitYshift As Double
    Dim UnitZshift As Double

    ''' <summary>
    ''' Only Booleans, Strings and Doubles, so the clone equals a plain assignment.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' Window layout, visibility, styling and axis settings for one graph. The six style arrays are
  ''' indexed first by the Variable enum and must be sized by Initialize before use.
  ''' </summary>
  Structure displaygraph
    Implements ICloneable

    Dim FrmTop As Integer
    Dim FrmLeft As Integer
    Dim FrmHeight As Integer
    Dim FrmWidth As Integer
    Dim Visible As Boolean

    Dim Origine As Boolean
    Dim Origine_Line As Boolean
    Dim BlocTimes As Boolean
    Dim FullWindow As Boolean
    Dim knots As Boolean
    Dim Reticule As Boolean
    Dim Psensors As Boolean
    Dim Electrodes As Boolean

    Dim LabelCurve_1 As String
    Dim LabelCurve_2 As String
    Dim LabelCurve_3 As String

    Dim CheckBlocTimes_Visible As Boolean
    Dim CheckReticule_Visible As Boolean
    Dim CheckKnots_Visible As Boolean
    Dim CheckMemory_Visible As Boolean
    Dim checkAnalytical_LogScale As Boolean

    Dim CheckPsensors_Visible As Boolean
    Dim CheckElectrodes_Visible As Boolean

    Dim FrameEditPoints_Visible As Boolean
    Dim FrameAnalytical_Visible As Boolean
    Dim FrameSimulation_Visible As Boolean
    Dim FrameOptimized_Visible As Boolean

    Dim FrameAnalyticalCurves_Visible As Boolean
    Dim FrameCurveBackUp_Visible As Boolean

    Dim FrameEditPoints_Caption As String
    Dim FrameAnalytical_Caption As String
    Dim FrameSimulation_Caption As String
    Dim FrameOptimized_Caption As String

    Dim FrameCurveBackUp_Caption As String

    Dim Datapoints_Renamed As Boolean
    Dim DataPoints_CodeLP As Integer

    Dim EditPoints_Renamed As Boolean
    Dim Editpoints_Ref As Boolean
    Dim Editpoints_NonRef As Boolean
    Dim Editpoints_CodeLP As Integer
    Dim Editpoints_Cor As Boolean
    Dim Editpoints_Cor_CodeLP As Integer

    Dim EndPoints As Boolean
    Dim AddedPoints As Boolean

    Dim minmax As Boolean
    Dim Analytical_NbPoints As Integer
    Dim Analytical_LogScale As Boolean
    Dim Analytical As Boolean
    Dim Analytical_Ref As Boolean
    Dim Analytical_NonRef As Boolean
    Dim Analytical_CodeLP As Integer

    Dim Optimized As Boolean
    Dim Optimized_Ref As Boolean
    Dim Optimized_NonRef As Boolean
    Dim Optimized_CodeLP As Integer

    Dim Simulation As Boolean
    Dim Simulation_Ref As Boolean
    Dim Simulation_NonRef As Boolean
    Dim Simulation_CodeLP As Integer

    Dim CurveBackUp As Boolean
    Dim CurveBackUp_Ref As Boolean
    Dim CurveBackUp_NonRef As Boolean
    Dim CurveBackUp_CodeLP As Integer

    ''' <summary>
    ''' System.Drawing.Color is a structure with no Clone, so these and the other Color fields are
    ''' copied by value.
    ''' </summary>
    Dim PanelColor As System.Drawing.Color
    Dim PanelBorder As Boolean

    Dim BackColor As System.Drawing.Color
    Dim Back_Transparent As Boolean

    Dim Gradient As Boolean
    Dim Gradient_StartColor As System.Drawing.Color
    Dim Gradient_EndColor As System.Drawing.Color
    Dim Gradient_Direction As Short

    ''' <summary>
    ''' VBFixedArray(4, 2) records bounds of 0 to 4 and 0 to 2, 15 elements in all, for file I/O
    ''' only. The arrays stay Nothing until Initialize runs.
    ''' </summary>
    <VBFixedArray(4, 2)> Dim LineColor(,) As System.Drawing.Color
    <VBFixedArray(4, 2)> Dim SymColor(,) As System.Drawing.Color
    <VBFixedArray(4, 2)> Dim LineSize(,) As Integer
    <VBFixedArray(4, 2)> Dim SymSize(,) As Integer
    <VBFixedArray(4, 2)> Dim LineStyle(,) As Integer
    <VBFixedArray(4, 2)> Dim SymStyle(,) As Integer

    Dim Var_Nb As Integer
    Dim MarginTop As Short
    Dim MarginBottom As Short
    Dim MarginLeft As Short
    Dim MarginRight As Short

    Dim FontName As String
    Dim FontSize As Integer
    ''' <summary>
    ''' FontStyle is a flags enum, so Bold and Italic together are stored as one combined value: 1
    ''' Or 2 = 3.
    ''' </summary>
    Dim FontStyle As System.Drawing.FontStyle
    Dim ForeColor As System.Drawing.Color

    Dim XunitInCaption As Boolean
    Dim YunitInCaption As Boolean
    Dim labelY_size As Integer
    Dim labelX_size As Integer
    Dim labelY_separation As Integer
    Dim labelX_separation As Integer

    Dim IncrementX As Double
    Dim IncrementX_F As String
    Dim IncrementY As Double
    Dim IncrementY_F As String

    Dim XFormat As String
    Dim XFontName As String
    Dim XFontSize As Integer
    Dim XFontStyle As System.Drawing.FontStyle
    Dim XForeColor As System.Drawing.Color

    Dim YFormat As String
    Dim YFontName As String
    Dim YFontSize As Integer
    Dim YFontStyle As System.Drawing.FontStyle
    Dim YForeColor As System.Drawing.Color

    Dim TickMinor_X As Boolean
    Dim TickMinor_Y As Boolean
    Dim GridMinor_X As Boolean
    Dim GridMinor_Y As Boolean
    Dim GridType As Short
    Dim GridWidth As Short
    Dim GridMajor_X As Boolean
    Dim GridMajor_Y As Boolean

    Dim AxesAssociation As String
    Dim Memory As Boolean

    Dim AutoX As Boolean
    Dim AutoY As Boolean
    Dim LogScaleX As Boolean
    Dim LogScaleY As Boolean
    Dim MinX_SI As Double 'used
    Dim MaxX_SI As Double 'used
    Dim MinY_SI As Double 'used
    Dim MaxY_SI As Double 'used
    Dim MinX_F As String 'used
    Dim MaxX_F As String 'used
    Dim MinY_F As String 'used
    Dim MaxY_F As String 'used

    Dim NbAxesY As Integer
    Dim iMultiAxes As Integer

    Dim Table_Visible As Boolean
    Dim LabelTable_1 As String
    Dim LabelTable_2 As String
    Dim LabelTable_3 As String
    Dim TableFormat_X As String
    Dim TableFormat_Y As String
    Dim TableFormat_Z As String

    ''' <summary>
    ''' Allocates all six style arrays as 5 × 3, matching the VBFixedArray bounds. ReDim discards
    ''' the contents, so calling this on a graph that is already set up resets every colour to
    ''' Color.Empty and every size and style to 0.
    ''' </summary>
    Public Sub Initialize()
      ReDim LineColor(4, 2)
      ReDim SymColor(4, 2)
      ReDim LineSize(4, 2)
      ReDim SymSize(4, 2)
      ReDim LineStyle(4, 2)
      ReDim SymStyle(4, 2)
    End Sub

    ''' <summary>
    ''' Only the six style arrays need deep copying. Once Initialize has run, each copy gets its own
    ''' 5 × 3 arrays, so restyling the curves of one graph cannot change another.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' Raw point data and import settings. Values_SI and the three Values_Profils arrays are
  ''' two-dimensional Doubles, and NbPoints, NbProfils, NbTimes and NbPoints_x_Profils are counts
  ''' stored beside them rather than read from the arrays.
  ''' </summary>
  Structure Datapoints
    Implements ICloneable

    'These values are valid for any  Px_Type and  Pc_Type
    Dim Xmin As Double
    Dim Xmax As Double
    Dim UnitX_type As String
    Dim UnitY_type As String
    Dim UnitX As String
    Dim UnitY As String
    Dim UnitXFactor As Double
    Dim UnitYFactor As Double
    Dim UnitXshift As Double
    Dim UnitYshift As Double
    Dim SatInitial() As Double

    ' Px_Py and Pc_Py
    Dim LiquidBool As Boolean
    Dim TimePerBlockTime As Boolean
    Dim NbPoints As Integer
    Dim Values_SI(,) As Double

    ' Px_Type
    ' Same for all  Px_Type
    'Values
    Dim FirstRow As Integer
    Dim LastRow As Integer
    Dim ColX As Integer
    Dim ColY As Integer
    Dim Format_X As String
    Dim Format_Y As String

    ' Pc_Type
    'Values
    Dim Profils_YFirstCol As Integer
    Dim Profils_YLastCol As Integer
    Dim NbProfils As Integer
    Dim NbPoints_x_Profils As Integer
    Dim UnitTimes As String
    Dim TimesTop_True As Boolean
    Dim TimesTop_Row As Integer
    Dim TimesCol_Col As Integer
    Dim TimesCol_FirstRow As Integer
    Dim TimesCol_LastRow As Integer
    Dim NbTimes As Integer

    Dim Values_Profils_X(,) As Double
    Dim Values_Profils_Y(,) As Double
    Dim Values_Profils_Code(,) As Double

    ' Px_tend
    ' Values
    Dim Filter_NbPoints As Integer
    Dim Filter_Remove As Integer
    Dim Remove_Interval_SI As Double
    Dim Remove_Interval_F As String
    Dim Remove_NbLoops As Integer
    <VBFixedArray(2)> Dim Offset_SI() As Double
    <VBFixedArray(2)> Dim Offset_F() As String
    ''' <summary>
    ''' VBFixedArray(1) means indices 0 and 1, two Booleans; the (2) attributes above mean three
    ''' elements each.
    ''' </summary>
    <VBFixedArray(1)> Dim NegVal() As Boolean

    ''' <summary>
    ''' Must run before Offset_SI, Offset_F or NegVal are indexed, because VBFixedArray does not
    ''' allocate. Import_File_def.Initialize calls this for its nested Datapoints.
    ''' </summary>
    Public Sub Initialize()
      ReDim Offset_SI(2)
      ReDim Offset_F(2)
      ReDim NegVal(1)
    End Sub

    ''' <summary>
    ''' Besides the Offset and NegVal arrays, Clone copies SatInitial, Values_SI and the three
    ''' profile arrays, so a copied record holds fully independent point data.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' Edited points plus lower and larger bounds on X and Y, each bound held as a type String, a
  ''' Double and a String.
  ''' </summary>
  Structure EditPoints
    Implements ICloneable

    Dim Validated As Boolean
    Dim NbPoints As Integer
    Dim FirstPoint_Nb As Integer
    Dim LastPoint_Nb As Integer
    Dim Values_SI(,) As Double
    Dim LowerX_Type As String
    Dim LowerX_Values_SI As Double
    Dim LowerX_Value_F As String
    Dim LowerY_Type As String
    Dim LowerY_Values_SI As Double
    Dim LowerY_Value_F As String

    Dim LargerX_Type As String
    Dim LargerX_Values_SI As Double
    Dim LargerX_Value_F As String
    Dim LargerY_Type As String
    Dim LargerY_Values_SI As Double
    Dim LargerY_Value_F As String

    ''' <summary>
    ''' Clears the record: counts and bound values go to 0, bound texts are cleared, and Values_SI
    ''' becomes a 1 × 1 array (index 0, 0) rather than Nothing, so UBound can be taken on it without
    ''' an exception. Validated keeps its current value.
    ''' </summary>
    Public Sub Initialize2Zero()

      NbPoints = 0
      FirstPoint_Nb = 0
      LastPoint_Nb = 0
      ReDim Values_SI(0, 0)
      LowerX_Type = ""
      LowerX_Values_SI = 0.0
      LowerX_Value_F = ""
      LowerY_Type = ""
      LowerY_Values_SI = 0.0
      LowerY_Value_F = ""

      LargerX_Type = ""
      LargerX_Values_SI = 0.0
      LargerX_Value_F = ""
      LargerY_Type = ""
      LargerY_Values_SI = 0.0
      LargerY_Value_F = ""

    End Sub

    ''' <summary>
    ''' Values_SI is the only array. After Initialize2Zero it is always allocated, so even a cleared
    ''' record yields a copy with its own array.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' Each fitted parameter (Alpha and YMax) has a current Double and String, an initial Double and
  ''' String, and a Boolean _Fit switch. SatMax and SatMin have value pairs without a switch.
  ''' </summary>
  Structure POWERFIT
    Implements ICloneable

    Dim Validated As Boolean
    Dim Complementary As Boolean
    Dim NbPoints As Integer
    Dim FilePoints(,) As Double
    Dim Alpha_F As String
    Dim Alpha_SI As Double
    Dim YMax_F As String
    Dim YMax_SI As Double
    Dim Alpha_Initial_SI As Double
    Dim Alpha_Initial_F As String
    Dim YMax_Initial_SI As Double
    Dim YMax_Initial_F As String
    Dim Alpha_Fit As Boolean
    Dim YMax_Fit As Boolean

    Dim SatMax_F As String
    Dim SatMax_SI As Double
    Dim SatMin_F As String
    Dim SatMin_SI As Double
    Dim SatMax_Initial_F As String
    Dim SatMax_Initial_SI As Double
    Dim SatMin_Initial_F As String
    Dim SatMin_Initial_SI As Double

    ''' <summary>
    ''' FilePoints(,) is the only array and gets its own copy; every other field is copied by value
    ''' or shares an immutable string.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' Same layout as POWERFIT, with V and H parameters added and three CT_ Booleans that are only
  ''' stored here.
  ''' </summary>
  Structure MODPOWERFIT
    Implements ICloneable

    Dim Validated As Boolean
    Dim Complementary As Boolean
    Dim NbPoints As Integer
    Dim FilePoints(,) As Double
    Dim Alpha_F As String
    Dim Alpha_SI As Double
    Dim V_F As String
    Dim V_SI As Double
    Dim H_F As String
    Dim H_SI As Double
    Dim YMax_F As String
    Dim YMax_SI As Double
    Dim Alpha_Initial_SI As Double
    Dim Alpha_Initial_F As String
    Dim Alpha_Fit As Boolean
    Dim YMax_Initial_SI As Double
    Dim YMax_Initial_F As String
    Dim YMax_Fit As Boolean
    Dim H_Initial_SI As Double
    Dim H_Initial_F As String
    Dim H_Fit As Boolean
    Dim V_Initial_SI As Double
    Dim V_Initial_F As String
    Dim V_Fit As Boolean

    Dim SatMax_F As String
    Dim SatMax_SI As Double
    Dim SatMin_F As String
    Dim SatMin_SI As Double
    Dim SatMax_Initial_F As String
    Dim SatMax_Initial_SI As Double
    Dim SatMin_Initial_F As String
    Dim SatMin_Initial_SI As Double

    Dim CT_Constraints As Boolean
    Dim CT_Positif As Boolean
    Dim CT_Increasing As Boolean

    ''' <summary>
    ''' FilePoints(,) is again the only array; the three CT_ Booleans and every parameter switch are
    ''' copied by value.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' Parameters L, E and T take the place of Alpha, V and H from MODPOWERFIT, and each keeps the
  ''' current, initial and _Fit fields.
  ''' </summary>
  Structure LETFIT
    Implements ICloneable

    Dim Validated As Boolean
    Dim Complementary As Boolean
    Dim NbPoints As Integer
    Dim FilePoints(,) As Double
    Dim L_F As String
    Dim L_SI As Double
    Dim E_F As String
    Dim E_SI As Double
    Dim T_F As String
    Dim T_SI As Double
    Dim YMax_F As String
    Dim YMax_SI As Double
    Dim SatMax_F As String
    Dim SatMax_SI As Double
    Dim SatMin_F As String
    Dim SatMin_SI As Double
    Dim L_Initial_SI As Double
    Dim L_Initial_F As String
    Dim L_Fit As Boolean
    Dim YMax_Initial_SI As Double
    Dim YMax_Initial_F As String
    Dim YMax_Fit As Boolean
    Dim E_Initial_SI As Double
    Dim E_Initial_F As String
    Dim E_Fit As Boolean
    Dim T_Initial_SI As Double
    Dim T_Initial_F As String
    Dim T_Fit As Boolean
    Dim SatMax_Initial_F As String
    Dim SatMax_Initial_SI As Double
    Dim SatMin_Initial_F As String
    Dim SatMin_Initial_SI As Double
    Dim CT_Constraints As Boolean
    Dim CT_Positif As Boolean
    Dim CT_Increasing As Boolean

    ''' <summary>
    ''' As in the other fit records, only FilePoints(,) is deep-copied, so a copy keeps the point
    ''' table used for its own fit.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' Three parameter blocks, Eps, a and b. Each has a value, an initial value, final text, and a
  ''' Low/Up range held as Doubles with String twins; nothing here checks that a value lies inside
  ''' its range.
  ''' </summary>
  Structure LogXFit_Def
    Implements ICloneable

    Dim NbPoints As Integer
    Dim FilePoints(,) As Double

    Dim Eps_Fit As Boolean
    Dim Eps_SI As Double
    Dim Eps_F As String
    Dim Eps_Initial_SI As Double
    Dim Eps_Initial_F As String
    Dim Eps_Final_F As String
    Dim Eps_Low As Double
    Dim Eps_Low_F As String
    Dim Eps_Up As Double
    Dim Eps_Up_F As String

    Dim a_Fit As Boolean
    Dim a_SI As Double
    Dim a_F As String
    Dim a_Initial_SI As Double
    Dim a_Initial_F As String
    Dim a_Final_F As String
    Dim A_Low As Double
    Dim A_Low_F As String
    Dim A_Up As Double
    Dim A_Up_F As String

    Dim b_Fit As Boolean
    Dim b_SI As Double
    Dim b_F As String
    Dim b_Initial_SI As Double
    Dim b_Initial_F As String
    Dim b_Final_F As String
    Dim B_Low As Double
    Dim B_Low_F As String
    Dim B_Up As Double
    Dim B_Up_F As String

    ''' <summary>
    ''' Besides FilePoints(,), every field is a Boolean, Double or String, so the bounds and initial
    ''' values pass to the copy unchanged.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' Eight parameter blocks follow the same ten-field pattern: Fit, SI, F, Initial_SI, Initial_F,
  ''' Final_F, Low, Low_F, Up, Up_F. So adds an extra So_Adim Double, Threshold is a String and
  ''' Weight an Integer.
  ''' </summary>
  Structure LogBetaFit_Def
    Implements ICloneable

    Dim Threshold As String
    Dim NbPoints As Integer
    Dim FilePoints(,) As Double

    Dim beta_Fit As Boolean
    Dim beta_SI As Double
    Dim beta_F As String
    Dim beta_Initial_SI As Double
    Dim beta_Initial_F As String
    Dim beta_Final_F As String
    Dim beta_Low As Double
    Dim beta_Low_F As String
    Dim beta_Up As Double
    Dim beta_Up_F As String

    Dim Pt_Fit As Boolean
    Dim Pt_SI As Double
    Dim Pt_F As String
    Dim Pt_Initial_SI As Double
    Dim Pt_Initial_F As String
    Dim Pt_Final_F As String
    Dim Pt_Low As Double
    Dim Pt_Low_F As String
    Dim Pt_Up As Double
    Dim Pt_Up_F As String

    Dim PoSmax_Fit As Boolean
    Dim PoSmax_SI As Double
    Dim PoSmax_F As String
    Dim PoSmax_Initial_SI As Double
    Dim PoSmax_Initial_F As String
    Dim PoSmax_Final_F As String
    Dim PoSmax_Low As Double
    Dim PoSmax_Low_F As String
    Dim PoSmax_Up As Double
    Dim PoSmax_Up_F As String

    Dim PoSmin_Fit As Boolean
    Dim PoSmin_SI As Double
    Dim PoSmin_F As String
    Dim PoSmin_Initial_SI As Double
    Dim PoSmin_Initial_F As String
    Dim PoSmin_Final_F As String
    Dim PoSmin_Low As Double
    Dim PoSmin_Low_F As String
    Dim PoSmin_Up As Double
    Dim PoSmin_Up_F As String

    Dim Po_Fit As Boolean
    Dim Po_SI As Double
    Dim Po_F As String
    Dim Po_Initial_SI As Double
    Dim Po_Initial_F As String
    Dim Po_Final_F As String
    Dim Po_Low As Double
    Dim Po_Low_F As String
    Dim Po_Up As Double
    Dim Po_Up_F As String

    Dim So_Fit As Boolean
    Dim So_Adim As Double
    Dim So_SI As Double
    Dim So_F As String
    Dim So_Initial_SI As Double
    Dim So_Initial_F As String
    Dim So_Final_F As String
    Dim So_Low As Double
    Dim So_Low_F As String
    Dim So_Up As Double
    Dim So_Up_F As String

    Dim Smin_Fit As Boolean
    Dim Smin_SI As Double
    Dim Smin_F As String
    Dim Smin_Initial_SI As Double
    Dim Smin_Initial_F As String
    Dim Smin_Final_F As String
    Dim Smin_Low As Double
    Dim Smin_Low_F As String
    Dim Smin_Up As Double
    Dim Smin_Up_F As String

    Dim Smax_Fit As Boolean
    Dim Smax_SI As Double
    Dim Smax_F As String
    Dim Smax_Initial_SI As Double
    Dim Smax_Initial_F As String
    Dim Smax_Final_F As String
    Dim Smax_Low As Double
    Dim Smax_Low_F As String
    Dim Smax_Up As Double
    Dim Smax_Up_F As String

    Dim Weight As Integer

    ''' <summary>
    ''' FilePoints(,) is the only array, so Clone copies it and otherwise matches plain assignment.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' Two L, E and T sets, Forced_ and Spontaneous_, then Pmax, Pmin and Pt, each with value,
  ''' initial and final fields. Only Satmin and Satmax also carry Low/Up bounds, and LET_Type is
  ''' free text that this record does not restrict.
  ''' </summary>
  Structure Pc_LETFit_Def
    Implements ICloneable

    Dim Validated As Boolean
    Dim LET_Type As String
    Dim NbPoints As Integer
    Dim FilePoints(,) As Double

    Dim Forced_L_Fit As Boolean
    Dim Forced_L_SI As Double
    Dim Forced_L_F As String
    Dim Forced_L_Initial_SI As Double
    Dim Forced_L_Initial_F As String
    Dim Forced_L_Final_F As String
    Dim Forced_E_Fit As Boolean
    Dim Forced_E_SI As Double
    Dim Forced_E_F As String
    Dim Forced_E_Initial_SI As Double
    Dim Forced_E_Initial_F As String
    Dim Forced_E_Final_F As String
    Dim Forced_T_Fit As Boolean
    Dim Forced_T_SI As Double
    Dim Forced_T_F As String
    Dim Forced_T_Initial_SI As Double
    Dim Forced_T_Initial_F As String
    Dim Forced_T_Final_F As String

    Dim Spontaneous_L_Fit As Boolean
    Dim Spontaneous_L_SI As Double
    Dim Spontaneous_L_F As String
    Dim Spontaneous_L_Initial_SI As Double
    Dim Spontaneous_L_Initial_F As String
    Dim Spontaneous_L_Final_F As String
    Dim Spontaneous_E_Fit As Boolean
    Dim Spontaneous_E_SI As Double
    Dim Spontaneous_E_F As String
    Dim Spontaneous_E_Initial_SI As Double
    Dim Spontaneous_E_Initial_F As String
    Dim Spontaneous_E_Final_F As String
    Dim Spontaneous_T_Fit As Boolean
    Dim Spontaneous_T_SI As Double
    Dim Spontaneous_T_F As String
    Dim Spontaneous_T_Initial_SI As Double
    Dim Spontaneous_T_Initial_F As String
    Dim Spontaneous_T_Final_F As String

    Dim Pmax_Fit As Boolean
    Dim Pmax_SI As Double
    Dim Pmax_F As String
    Dim Pmax_Initial_SI As Double
    Dim Pmax_Initial_F As String
    Dim Pmax_Final_F As String
    Dim Pmin_Fit As Boolean
    Dim Pmin_SI As Double
    Dim Pmin_F As String
    Dim Pmin_Initial_SI As Double
    Dim Pmin_Initial_F As String
    Dim Pmin_Final_F As String
    Dim Pt_Fit As Boolean
    Dim Pt_SI As Double
    Dim Pt_F As String
    Dim Pt_Initial_SI As Double
    Dim Pt_Initial_F As String
    Dim Pt_Final_F As String

    Dim Satmin_Fit As Boolean
    Dim Satmin_SI As Double
    Dim Satmin_F As String
    Dim Satmin_Initial_SI As Double
    Dim Satmin_Initial_F As String
    Dim Satmin_Final_F As String
    Dim Satmin_Low As Double
    Dim Satmin_Low_F As String
    Dim Satmin_Up As Double
    Dim Satmin_Up_F As String

    Dim Satmax_Fit As Boolean
    Dim Satmax_SI As Double
    Dim Satmax_F As String
    Dim Satmax_Initial_SI As Double
    Dim Satmax_Initial_F As String
    Dim Satmax_Final_F As String
    Dim Satmax_Low As Double
    Dim Satmax_Low_F As String
    Dim Satmax_Up As Double
    Dim Satmax_Up_F As String

    Dim Sws_SI As Double
    Dim Sws_F As String

    ''' <summary>
    ''' The many String fields are returned unchanged by String.Clone; FilePoints(,) is the only
    ''' field that Clone actually duplicates.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' Five parameter blocks (Yo, Yinf, Alpha, Tau1 and Tau2) of six fields each, with no Low/Up
  ''' bounds, unlike LogXFit_Def and ParaboleFit_Def.
  ''' </summary>
  Structure BiExpFit_Def
    Implements ICloneable

    Dim NbPoints As Integer
    Dim FilePoints(,) As Double

    Dim Yo_Fit As Boolean
    Dim Yo_SI As Double
    Dim Yo_F As String
    Dim Yo_Initial_SI As Double
    Dim Yo_Initial_F As String
    Dim Yo_Final_F As String
    Dim Yinf_Fit As Boolean
    Dim Yinf_SI As Double
    Dim Yinf_F As String
    Dim Yinf_Initial_SI As Double
    Dim Yinf_Initial_F As String
    Dim Yinf_Final_F As String

    Dim Alpha_Fit As Boolean
    Dim Alpha_SI As Double
    Dim Alpha_F As String
    Dim Alpha_Initial_SI As Double
    Dim Alpha_Initial_F As String
    Dim Alpha_Final_F As String

    Dim Tau1_Fit As Boolean
    Dim Tau1_SI As Double
    Dim Tau1_F As String
    Dim Tau1_Initial_SI As Double
    Dim Tau1_Initial_F As String
    Dim Tau1_Final_F As String
    Dim Tau2_Fit As Boolean
    Dim Tau2_SI As Double
    Dim Tau2_F As String
    Dim Tau2_Initial_SI As Double
    Dim Tau2_Initial_F As String
    Dim Tau2_Final_F As String

    ''' <summary>
    ''' FilePoints(,) is deep-copied and the five blocks are copied by value or share immutable
    ''' strings.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' Multi-step form of BiExpFit_Def. Each parameter's _Fit, _SI and _Initial_SI become
  ''' one-dimensional arrays, while _F, _Initial_F and _Final_F stay single Strings shared by all
  ''' elements; FilePoints is one-dimensional here, unlike the (,) arrays in the other fit records.
  ''' </summary>
  Structure BiExp_Multi_Def
    Implements ICloneable

    Dim Premier_Passage As Boolean
    Dim Nb_Steps As Integer
    Dim Nb_Points_par_Step() As Integer
    Dim X_Step() As Double
    Dim Y_Step() As Double
    Dim Step_Courant As Integer

    Dim X_F As String
    Dim Y_F As String
    Dim NbPoints As Integer
    Dim FilePoints() As Double

    Dim Yo_Fit() As Boolean
    Dim Yo_SI() As Double
    Dim Yo_F As String
    Dim Yo_Initial_SI() As Double
    Dim Yo_Initial_F As String
    Dim Yo_Final_F As String
    Dim Yinf_Fit() As Boolean
    Dim Yinf_SI() As Double
    Dim Yinf_F As String
    Dim Yinf_Initial_SI() As Double
    Dim Yinf_Initial_F As String
    Dim Yinf_Final_F As String

    Dim Alpha_Fit() As Boolean
    Dim Alpha_SI() As Double
    Dim Alpha_F As String
    Dim Alpha_Initial_SI() As Double
    Dim Alpha_Initial_F As String
    Dim Alpha_Final_F As String

    Dim Tau1_Fit() As Boolean
    Dim Tau1_SI() As Double
    Dim Tau1_F As String
    Dim Tau1_Initial_SI() As Double
    Dim Tau1_Initial_F As String
    Dim Tau1_Final_F As String
    Dim Tau2_Fit() As Boolean
    Dim Tau2_SI() As Double
    Dim Tau2_F As String
    Dim Tau2_Initial_SI() As Double
    Dim Tau2_Initial_F As String
    Dim Tau2_Final_F As String

    ''' <summary>
    ''' The record holds nineteen arrays, and Clone copies each one that is allocated, so stepping
    ''' through a copy never changes the original's per-step values.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' Four parameter blocks, Alpha, a, b and c, each with six fields and no bounds.
  ''' </summary>
  Structure HyperbolicFit_Def
    Implements ICloneable

    Dim NbPoints As Integer
    Dim FilePoints(,) As Double

    Dim Alpha_Fit As Boolean
    Dim Alpha_SI As Double
    Dim Alpha_F As String
    Dim Alpha_Initial_SI As Double
    Dim Alpha_Initial_F As String
    Dim Alpha_Final_F As String

    Dim a_Fit As Boolean
    Dim a_SI As Double
    Dim a_F As String
    Dim a_Initial_SI As Double
    Dim a_Initial_F As String
    Dim a_Final_F As String

    Dim b_Fit As Boolean
    Dim b_SI As Double
    Dim b_F As String
    Dim b_Initial_SI As Double
    Dim b_Initial_F As String
    Dim b_Final_F As String

    Dim c_Fit As Boolean
    Dim c_SI As Double
    Dim c_F As String
    Dim c_Initial_SI As Double
    Dim c_Initial_F As String
    Dim c_Final_F As String

    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' Three parameter blocks, a0, a1 and a2, with ten fields each, including Low/Up Doubles and
  ''' their String twins.
  ''' </summary>
  Structure ParaboleFit_Def
    Implements ICloneable

    Dim NbPoints As Integer
    Dim FilePoints(,) As Double

    Dim a0_Fit As Boolean
    Dim a0_SI As Double
    Dim a0_F As String
    Dim a0_Initial_SI As Double
    Dim a0_Initial_F As String
    Dim a0_Final_F As String
    Dim a0_Low As Double
    Dim a0_Low_F As String
    Dim a0_Up As Double
    Dim a0_Up_F As String

    Dim a1_Fit As Boolean
    Dim a1_SI As Double
    Dim a1_F As String
    Dim a1_Initial_SI As Double
    Dim a1_Initial_F As String
    Dim a1_Final_F As String
    Dim a1_Low As Double
    Dim a1_Low_F As String
    Dim a1_Up As Double
    Dim a1_Up_F As String

    Dim a2_Fit As Boolean
    Dim a2_SI As Double
    Dim a2_F As String
    Dim a2_Initial_SI As Double
    Dim a2_Initial_F As String
    Dim a2_Final_F As String
    Dim a2_Low As Double
    Dim a2_Low_F As String
    Dim a2_Up As Double
    Dim a2_Up_F As String

    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' header() and tableau() are both one-dimensional String arrays. NbCol and NbRow are stored
  ''' beside them and are not derived from the array lengths here.
  ''' </summary>
  Structure TableData
    Implements ICloneable

    Dim NbCol As Integer
    Dim NbRow As Integer
    Dim header() As String
    Dim tableau() As String

    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  'new data  24/06/03

  Structure GraphData
    Implements ICloneable

    ''' <summary>
    ''' Every curve kind has its own count and Value array, and nothing here keeps the counts equal
    ''' to the array sizes. The _X, _Y and _Code arrays hold several curves at once, with
    ''' EditPoints_NbCurves, Simulation_NbCurves and CurveBackUp_NbCurves as their counts.
    ''' </summary>
    Dim Name As String
    Dim DataPoints_NbPoints As Integer
    Dim DataPoints_Value(,) As Double

    Dim EditPoints_NbPoints As Integer
    Dim EditPoints_Value(,) As Double

    Dim EditPoints_NbCurves As Integer
    Dim EditPoints_Value_X(,) As Double
    Dim EditPoints_Value_Y(,) As Double
    Dim EditPoints_Value_Code(,) As Double

    Dim EditPoints_Cor_NbPoints_QVol As Integer
    Dim EditPoints_Cor_Value(,) As Double

    Dim Analytical_NbPoints As Integer
    Dim Analytical_Value(,) As Double

    Dim Optimized_NbPoints As Integer
    Dim Optimized_Value(,) As Double

    Dim Simulation_NbPoints As Integer
    Dim Simulation_Value(,) As Double
    Dim Simulation_NbCurves As Integer
    Dim Simulation_Value_X(,) As Double
    Dim Simulation_Value_Y(,) As Double
    Dim Simulation_Value_Code(,) As Double

    Dim CurveBackUp_NbPoints As Integer
    Dim CurveBackUp_Value(,) As Double
    Dim CurveBackUp_NbCurves As Integer
    Dim CurveBackUp_Value_X(,) As Double
    Dim CurveBackUp_Value_Y(,) As Double
    Dim CurveBackUp_Value_Code(,) As Double

    Dim Knots_NbPoints As Integer
    Dim Knots_Value(,) As Double

    Dim BlocTimes_NbPoints As Integer
    Dim BlocTimes_Value(,) As Double

    Dim AddedPoints_NbPoints As Integer
    Dim AddedPoints_Value(,) As Double

    Dim MinMaxX_Value As Double
    Dim MinMaxY_Value As Double
    Dim EndPoints_Value(,) As Double
    Dim Reticule_Value As Double

    Dim Psensors_NbPoints As Integer
    ''' <summary>
    ''' Psensors_Value and Electrodes_Value are one-dimensional, unlike the (,) curve arrays above.
    ''' </summary>
    Dim Psensors_Value() As Double
    Dim Electrodes_NbPoints As Integer
    Dim Electrodes_Value() As Double
    ''' <summary>
    ''' Each of the 22 arrays is copied when allocated, so a GraphData copy keeps every curve
    ''' unchanged even if the original is refilled.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  Structure InfoProperties
    Implements ICloneable

    Dim Name As String
    Dim Analytical_Type As String
    Dim LowerX_Values_SI As Double
    Dim LowerX_Value_F As String
    Dim LargerX_Values_SI As Double
    Dim LargerX_Value_F As String

    ''' <summary>
    ''' Sets the four String fields to empty strings so that they are no longer Nothing; the two
    ''' Double bounds keep their current values.
    ''' </summary>
    Public Sub Initialize()

      Name = ""
      Analytical_Type = ""
      LowerX_Value_F = ""
      LargerX_Value_F = ""

    End Sub

    ''' <summary>
    ''' After Initialize no field is Nothing, so all six reach SetValue; the result still equals a
    ''' plain assignment.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' NbSteps is an Integer count stored beside the Ecart() array. Clone copies the array, so values
  ''' held in a copy are not touched by later writes to the original.
  ''' </summary>
  Structure Optim_Function
    Implements ICloneable

    Dim NbSteps As Integer
    Dim Ecart() As Double
    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function

  End Structure

  ''' <summary>
  ''' Window position and size as Integers, FrmAspect_Ratio as a Double, and one value held as a
  ''' Double with unit and text Strings. There is no array, so Clone is a plain copy.
  ''' </summary>
  Structure displayLED_def
    Implements ICloneable

    Dim FrmTop As Integer
    Dim FrmLeft As Integer
    Dim FrmHeight As Integer
    Dim FrmWidth As Integer
    Dim FrmAspect_Ratio As Double
    Dim Value_SI As Double
    Dim Value_U As String
    Dim Value_F As String
    Dim unit_type As String
    Dim Title As String
    Dim Caption As String
    Dim Visible As Boolean

    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' Holds the same LogScale, Logscale_Reverse and Base fields as SplinesFit, as a separate value
  ''' record.
  ''' </summary>
  Structure Simulation_Output_def
    Implements ICloneable
    Dim LogScale As Boolean
    Dim Logscale_Reverse As Boolean
    Dim Base As Double

    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' Kg, Phi and P each have a value, text and unit, followed by b and KInf as arrays in the same
  ''' three forms. NbCorr is a separate count and is not checked against those arrays here.
  ''' </summary>
  Structure Klinken_Correl_def
    Implements ICloneable

    Dim NbCorr As Integer
    Dim Kg_SI As Double
    Dim Kg_F As String
    Dim Kg_U As String
    Dim Phi_SI As Double
    Dim Phi_F As String
    Dim Phi_U As String
    Dim P_SI As Double
    Dim P_F As String
    Dim P_U As String
    Dim b_SI() As Double
    Dim b_F() As String
    Dim b_U() As String
    Dim KInf_SI() As Double
    Dim KInf_F() As String
    Dim KInf_U() As String
    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' Per-axis settings as parallel one-dimensional arrays, plus six two-dimensional style arrays
  ''' like those in displaygraph. Unlike displaygraph there is no Initialize, so every array starts
  ''' as Nothing and gets its size from whoever fills it.
  ''' </summary>
  Structure DisplayGraph_MultiAxes_def
    Implements ICloneable

    Dim NbGraph As Integer
    Dim FrmIndice As Integer
    Dim NbAxes As Integer

    Dim VarIndice() As Integer
    Dim Caption() As String
    Dim unit_type() As String
    Dim unit() As String
    Dim Unit_Factor() As Double
    Dim Unitshift() As Double
    Dim Format_Renamed() As String

    Dim FontName() As String
    Dim FontSize() As Integer
    Dim FontStyle() As System.Drawing.FontStyle
    Dim ForeColor() As System.Drawing.Color

    Dim TickMinor() As Boolean
    Dim GridMinor() As Boolean
    Dim GridType() As Short
    Dim GridWidth() As Short
    Dim GridMajor() As Boolean

    Dim Auto_Renamed() As Boolean
    Dim LogScale() As Boolean
    Dim Min_SI() As Double
    Dim Max_SI() As Double
    Dim Min_F() As String
    Dim Max_F() As String
    Dim Increment() As Double
    Dim Increment_F() As String
    Dim label_separation() As Integer
    Dim label_size() As Integer
    Dim Editpoints_CodeLP() As Integer
    Dim EditPoints_Renamed() As Boolean

    Dim LineColor(,) As System.Drawing.Color
    Dim SymColor(,) As System.Drawing.Color
    Dim LineSize(,) As Integer
    Dim SymSize(,) As Integer
    Dim LineStyle(,) As Integer
    Dim SymStyle(,) As Integer

    ''' <summary>
    ''' Clone copies every allocated array, including FontStyle() and ForeColor(), whose elements
    ''' are value types, so the copy's axis styles are fully independent.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' Ipt(), X_SI() and Text() are parallel arrays with Nb as their count. The Indice field hides
  ''' the module-level Indice inside this structure's members.
  ''' </summary>
  Structure Graph_Anot_def
    Implements ICloneable

    Dim Ipt() As Double
    Dim X_SI() As Double
    Dim Text() As String
    Dim Nb As Integer
    Dim Indice As Integer
    Dim Insert As Boolean
    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  Structure Import_File_def
    Implements ICloneable

    Dim NumRowName As Integer
    Dim NumRowUnit As Integer
    Dim NumColAnot As Integer

    Dim nY() As Integer
    Dim YColSelNb As String

    ''' <summary>
    ''' Nested structure held by value. Clone finds its public Clone, calls it late-bound, and
    ''' SetValue unboxes the result into the copy's field, so a copied import record gets
    ''' deep-copied point arrays.
    ''' </summary>
    Dim Datapoints_Renamed As Datapoints

    ''' <summary>
    ''' Only the nested Datapoints needs setup. Calling its Initialize through the field changes the
    ''' field in place, because a structure's own members work on Me by reference.
    ''' </summary>
    Public Sub Initialize()
      Call Datapoints_Renamed.Initialize()
    End Sub

    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' Panel geometry in Single precision plus a Visible flag. There are no reference fields, so
  ''' Clone gives the same result as assignment.
  ''' </summary>
  Structure DisplaySetUpPanel_def
    Implements ICloneable

    Dim Top As Single
    Dim Left_Renamed As Single
    Dim Height As Single
    Dim Width As Single
    Dim Visible As Boolean
    Public Function Clone() As Object Implements ICloneable.Clone
      Dim Obj = CType(Activator.CreateInstance(Me.GetType), ValueType)

      For Each Fld1 In Me.GetType.GetFields
        If Fld1.GetValue(Me) IsNot Nothing Then
          Obj.GetType.GetField(Fld1.Name).SetValue(Obj, If(Fld1.FieldType.GetRuntimeMethod("Clone", {}) Is Nothing, Fld1.GetValue(Me), Fld1.GetValue(Me).Clone()))
        End If
      Next
      Return Obj
    End Function
  End Structure

  ''' <summary>
  ''' The one program-wide NewCompany instance. Because it is a structure, reading it into a local
  ''' gives a copy, so changes must be written to Company itself for other code to see them.
  ''' </summary>
  Public Company As NewCompany
  ''' <summary>
  ''' Starts at 0 like any Integer field; being module-level, it holds one value shared by every
  ''' caller.
  ''' </summary>
  Public GEN_IndexMax As Integer

End Module
