' Holds the program's shared state (per-sample data points, fit settings, graph display settings
' and window slots) and fills it with starting values. GEN_ValeursParDefault is the entry point:
' it sizes every per-sample array to GEN_IndexMax, then calls the private Default_ routines, each
' of which builds a template value and copies it into slots 1 to GEN_IndexMax through Clone. Order
' matters: the display templates must be built before the per-sample loop clones them, and
' Default_Gen_Info sets the sheet count that Default_Navigation uses to size its visibility array.
' Option Compare Text makes the string comparisons and InStr calls in this module ignore case,
' which affects the Preferences checks. DefaultDataGridView separately shapes a grid from the
' GEN_Ascii_Param dimensions.
Option Compare Text
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Drawing

Public Module GEN_Defaut
    ''' <summary>
    ''' Default_Gen_Info resets this record; its Nombre_Total_Feuilles then sizes
    ''' Navigation.Feuille_Visible in Default_Navigation.
    ''' </summary>
    Public GEN_Info As GEN_Definitions.GEN_Info_Def
    ''' <summary>
    ''' Per-sample flag arrays that Default_GEN_FlagOpenSave re-dimensions, so they are emptied each
    ''' time the defaults run.
    ''' </summary>
    Public GEN_FlagOpenSave As GEN_Definitions.FlagOpenSave
    ''' <summary>
    ''' Shared navigation flags. Flag_Initialization stays True while GEN_ValeursParDefault rebuilds
    ''' the arrays. Preferences is only read in this module, so whatever text it already holds
    ''' decides which saved graph settings survive.
    ''' </summary>
    Public Navigation As GEN_Definitions.Navigation_Def
    Public GEN_TableData As GEN_Definitions.TableData
    Public Sample As GEN_Definitions.Sample_def

    ''' <summary>
    ''' Fluid descriptions shared with the rest of the program; none of the routines in this module
    ''' assigns them.
    ''' </summary>
    Public RefFluid As GEN_Definitions.Fluid_Def
    Public NonRefFluid As GEN_Definitions.Fluid_Def

    Public Fluid_Gen As GEN_Definitions.Fluid_Def
    Public Fluid As GEN_Definitions.Fluid_Def

    ''' <summary>
    ''' Templates for each fit type, filled once by Default_Functions_Fit. The per-sample VAR_ array
    ''' of the matching type then receives a Clone of each template.
    ''' </summary>
    Public GEN_SplinesFit_Default As GEN_Definitions.SplinesFit
    Public GEN_PowerFit_Default As GEN_Definitions.POWERFIT
    Public GEN_ModPowerFit_Default As GEN_Definitions.MODPOWERFIT
    Public GEN_LETFit_Default As GEN_Definitions.LETFIT
    Public GEN_LogXFit_Default As GEN_Definitions.LogXFit_Def
    Public GEN_LogbetaFit_Default As GEN_Definitions.LogBetaFit_Def
    Public GEN_Pc_LET_Default As GEN_Definitions.Pc_LETFit_Def

    Public GEN_BiExpFit_Default As GEN_Definitions.BiExpFit_Def
    Public GEN_BiExp_Multi_Default As GEN_Definitions.BiExp_Multi_Def

    Public GEN_ParaboleFit_Default As GEN_Definitions.ParaboleFit_Def

    ''' <summary>
    ''' Same type as the spline fit template, but Default_Functions_Interpol sets it with no extra
    ''' visible knots and constraint level 1.
    ''' </summary>
    Public GEN_SplinesInterpol_Default As GEN_Definitions.SplinesFit

    Public GEN_HyperbolicFit_Default As GEN_Definitions.HyperbolicFit_Def


    ''' <summary>
    ''' Per-sample fit arrays with bounds 0 to GEN_IndexMax. The default loops fill only 1 to
    ''' GEN_IndexMax. VAR_splinesfit and VAR_SplinesFit_Linear are sized but not filled by this
    ''' module.
    ''' </summary>
    Public VAR_splinesfit() As GEN_Definitions.SplinesFit
    Public VAR_SplinesFit_Linear() As GEN_Definitions.SplinesFit
    Public VAR_SplinesFit_Default() As GEN_Definitions.SplinesFit
    Public VAR_PowerFit() As GEN_Definitions.POWERFIT
    Public VAR_ModPowerFit() As GEN_Definitions.MODPOWERFIT
    Public VAR_LETFit() As GEN_Definitions.LETFIT
    Public VAR_LogXFit() As GEN_Definitions.LogXFit_Def
    Public VAR_LogBetaFit() As GEN_Definitions.LogBetaFit_Def
    Public VAR_Pc_LETFit() As GEN_Definitions.Pc_LETFit_Def

    Public VAR_BiExpFit() As GEN_Definitions.BiExpFit_Def
    Public VAR_BiExp_Multi() As GEN_Definitions.BiExp_Multi_Def

    Public VAR_ParaboleFit() As GEN_Definitions.ParaboleFit_Def

    Public VAR_HyperbolicFit() As GEN_Definitions.HyperbolicFit_Def

    ''' <summary>
    ''' The second dimension runs 0 to 1, and Default_Functions_Fit fills only column 1 of each
    ''' sample row.
    ''' </summary>
    Public VAR_splines_Multi(,) As GEN_Definitions.SplinesFit

    Public VAR_SplinesInterpol() As GEN_Definitions.SplinesFit

    ''' <summary>
    ''' Zoom state per sample; sized by GEN_ValeursParDefault but not filled here.
    ''' </summary>
    Public SaveZoom_XY() As GEN_Definitions.SaveZoom_Def
    Public SaveZoom_EditPoints() As GEN_Definitions.SaveZoom_Def

    ' points de  la courbe de chaque sample (ncalcul points et npoints points)
    Public VAR_DataPoints() As GEN_Definitions.Datapoints
    ''' <summary>
    ''' Sized alongside VAR_DataPoints, and each slot from 1 up gets Initialize called in the same
    ''' loop.
    ''' </summary>
    Public VAR_DataPoints_Added() As GEN_Definitions.Datapoints

    ''' <summary>
    ''' These edit-point arrays are only sized here, so each element keeps the default value of its
    ''' type until other code fills it.
    ''' </summary>
    Public VAR_EditPoints() As GEN_Definitions.EditPoints
    Public VAR_EditPoints_NoCor() As GEN_Definitions.EditPoints
    Public VAR_EditPoints_Cor() As GEN_Definitions.EditPoints
    Public VAR_OptimPoints() As GEN_Definitions.EditPoints

    Public Var_EditPoints_Save() As GEN_Definitions.EditPoints
    ''' <summary>
    ''' Saved display templates. The edit-points one is cloned into every
    ''' VAR_DisplayGraph_EditPoints slot. The XY one is prepared the same way, but the XY slots are
    ''' cloned from GEN_DisplayGraph_Default instead.
    ''' </summary>
    Public GEN_DisplayGraph_Sauvegarde_EditPoints As GEN_Definitions.displaygraph
    Public GEN_DisplayGraph_Sauvegarde_XY As GEN_Definitions.displaygraph
    Public GEN_DisplayGraph_Sauvegarde As GEN_Definitions.displaygraph

    ' Affichage des courbes pour un sample donné
    Public GEN_DisplayGraph_Default As GEN_Definitions.displaygraph
    ''' <summary>
    ''' Slot i holds sample i's display settings. The XY slot starts from GEN_DisplayGraph_Default
    ''' and the edit-points slot from GEN_DisplayGraph_Sauvegarde_EditPoints.
    ''' </summary>
    Public VAR_DisplayGraph_EditPoints() As GEN_Definitions.displaygraph        ' Graph des points ajustés/opt
    Public VAR_DisplayGraph_XY() As GEN_Definitions.displaygraph                ' Graph des points experimentaux
    ''' <summary>
    ''' Not sized by GEN_ValeursParDefault, unlike the other display arrays.
    ''' </summary>
    Public DisplayGraph_MultiAxes() As GEN_Definitions.DisplayGraph_MultiAxes_def

    ' Contient les informations pour afficher la forme du graphique Teechart (Title, couleur etc ...)

    Public VAR_InfoGraph_EditPoints() As GEN_Definitions.InfoGraph
    ''' <summary>
    ''' Both InfoGraph arrays are only sized here.
    ''' </summary>
    Public VAR_InfoGraph_XY() As GEN_Definitions.InfoGraph

    ' Contient les informations pour sauvegarder les propriétes des échantillons
    Public VAR_InfoProperties() As GEN_Definitions.InfoProperties

    ' Contient les informations pour sauvegarder les propriétes des échantillons
    Public GEN_GraphData_prov As GEN_Definitions.GraphData
    ''' <summary>
    ''' Three parallel per-sample arrays, all sized to GEN_IndexMax in one ReDim and left with
    ''' default elements.
    ''' </summary>
    Public VAR_GraphData() As GEN_Definitions.GraphData
    Public VAR_GraphData_Ref() As GEN_Definitions.GraphData
    Public VAR_GraphData_NonRef() As GEN_Definitions.GraphData

    ' Contient les informations de la feuille Graph_XY (ContinousData)
    Public frmVAR_Graph_XY() As frmGEN_Graph_XY

    ' Contient les informations de la feuille Graph_EditPoints (Correlation)
    Public frmVAR_Graph_EditPoints() As frmGEN_Graph_EditPoints

    ''' <summary>
    ''' ReDim leaves every form slot as Nothing; no form instance is created in this module.
    ''' </summary>
    Public frmVAR_LED() As frmGEN_LED
    ''' <summary>
    ''' Sized per sample alongside frmVAR_LED and not filled here.
    ''' </summary>
    Public VAR_DisplayLED() As GEN_Definitions.displayLED_def

    ' Contient les informations de la fênétre d'exportation du fichier ascii
    Public GEN_Ascii_Param As GEN_Definitions.Ascii_Param
    ' Contient les informations de la fênétre de simulation
    Public Simul_Output As GEN_Definitions.Simulation_Output_def
    ' Contient les informations de la fection Optim_Function
    Public GEN_Optim_Function As GEN_Definitions.Optim_Function
    ' info pour la fenetre Klinken                
    Public Klinken_Correl As GEN_Definitions.Klinken_Correl_def
    'parametres pour l'import d'un fichier ascii
    Public Import_Ascii As GEN_Definitions.Import_File_def

    ''' <summary>
    ''' Rebuilds all per-sample storage and resets every default. Because ReDim runs without
    ''' Preserve, calling it again discards all loaded samples. The calls after the sizing block
    ''' depend on each other's results, so keep their order.
    ''' </summary>
    Sub GEN_ValeursParDefault()

        ' Marks the rebuild in progress; it is cleared again further down and once more inside
        ' Default_Navigation.
        Navigation.Flag_Initialization = True

        ' Each array gets bounds 0 to GEN_IndexMax. With GEN_IndexMax = 10 that is 11 elements, of
        ' which only 1 to 10 are initialized below.
        ReDim VAR_DataPoints(GEN_IndexMax), VAR_DataPoints_Added(GEN_IndexMax)
        ReDim VAR_EditPoints(GEN_IndexMax), VAR_EditPoints_NoCor(GEN_IndexMax), VAR_EditPoints_Cor(GEN_IndexMax), VAR_OptimPoints(GEN_IndexMax)
        ReDim Var_EditPoints_Save(GEN_IndexMax)
        ' VAR_splines_Multi becomes (0..GEN_IndexMax, 0..1); only column 1 is filled later.
        ReDim VAR_splinesfit(GEN_IndexMax), VAR_SplinesFit_Linear(GEN_IndexMax), VAR_SplinesFit_Default(GEN_IndexMax), VAR_SplinesInterpol(GEN_IndexMax), VAR_splines_Multi(GEN_IndexMax, 1)

        ReDim VAR_PowerFit(GEN_IndexMax)
        ReDim VAR_ModPowerFit(GEN_IndexMax)
        ReDim VAR_LETFit(GEN_IndexMax)
        ReDim VAR_LogXFit(GEN_IndexMax)
        ReDim VAR_LogBetaFit(GEN_IndexMax)
        ReDim VAR_Pc_LETFit(GEN_IndexMax)
        ReDim VAR_BiExpFit(GEN_IndexMax)
        ReDim VAR_BiExp_Multi(GEN_IndexMax)
        ReDim VAR_ParaboleFit(GEN_IndexMax)
        ReDim VAR_HyperbolicFit(GEN_IndexMax)

        ReDim VAR_DisplayGraph_EditPoints(GEN_IndexMax), VAR_DisplayGraph_XY(GEN_IndexMax)
        ReDim VAR_InfoGraph_EditPoints(GEN_IndexMax), VAR_InfoGraph_XY(GEN_IndexMax)
        ReDim VAR_InfoProperties(GEN_IndexMax)

        ReDim VAR_DisplayLED(GEN_IndexMax)
        ReDim VAR_GraphData(GEN_IndexMax), VAR_GraphData_Ref(GEN_IndexMax), VAR_GraphData_NonRef(GEN_IndexMax)
        ReDim frmVAR_Graph_XY(GEN_IndexMax), frmVAR_LED(GEN_IndexMax), frmVAR_Graph_EditPoints(GEN_IndexMax)

        ReDim SaveZoom_XY(GEN_IndexMax), SaveZoom_EditPoints(GEN_IndexMax)
        ' Default_Navigation does not re-dimension Flag_BackUpCurve, so this sizing is the one
        ' that holds.
        ReDim Navigation.Flag_BackUpCurve(GEN_IndexMax)

        Dim i As Integer

        '----------------------------------------------------
        '             PARAMETRES GENERAUX 2 
        '----------------------------------------------------

        With GEN_Ascii_Param
            ' These 50 by 50 dimensions become the column and row counts in DefaultDataGridView.
            ' The separator is stored as the keyword "tab", not as a tab character.
            .AsciiNbCols = 50
            .AsciiNbRows = 50
            .AsciiSeparator = "tab"
        End With

        ' Must precede Default_Navigation, which reads Nombre_Total_Feuilles set here.
        Default_Gen_Info()

        Default_GEN_FlagOpenSave()

        ' Must run before the loop below, which clones both GEN_DisplayGraph_Default and
        ' GEN_DisplayGraph_Sauvegarde_EditPoints.
        Default_GEN_DisplayGraph_Default()

        ' Starts at 1, so element 0 of each array keeps whatever ReDim gave it.
        For i = 1 To GEN_IndexMax
            VAR_DisplayGraph_EditPoints(i).Initialize()
            VAR_DisplayGraph_XY(i).Initialize()
            VAR_DataPoints_Added(i).Initialize()
            VAR_DataPoints(i).Initialize()
            VAR_InfoProperties(i).Initialize()
            ' Each whole element is replaced by a Clone of its template, so what the slot holds
            ' after the loop is decided by the template, not by the Initialize calls above.
            VAR_DisplayGraph_XY(i) = GEN_DisplayGraph_Default.Clone
            VAR_DisplayGraph_EditPoints(i) = GEN_DisplayGraph_Sauvegarde_EditPoints.Clone
        Next
        ' Import_Ascii is a single record, reset once rather than per sample.
        Import_Ascii.Initialize()

        Navigation.Flag_Initialization = False
        ' Fills the fit templates and copies them into every sample slot, replacing any earlier
        ' per-sample fit settings.
        Default_Functions_Fit()

        ' Resets all navigation flags, including Modif and Flag_Initialization, and sizes
        ' Feuille_Visible from GEN_Info.
        Default_Navigation()

        Default_GEN_DataRecord()

        ' Runs last; fills VAR_SplinesInterpol from its own template.
        Default_Functions_Interpol()
    End Sub
    ''' <summary>
    ''' Builds the three display templates. All three first get the shared frame, caption, geometry
    ''' and axis values. The general template then receives fonts, formats, margins and colors. Each
    ''' saved template is rebuilt from the general one only when Navigation.Preferences does not
    ''' mention it.
    ''' </summary>
    Sub Default_GEN_DisplayGraph_Default()

        ' Applied to all three templates first, so even a template whose saved preferences are
        ' kept gets its visibility, captions, window geometry and axis ranges reset.
        Default_GEN_DisplayGraph_Default_NonSauve(GEN_DisplayGraph_Default)
        Default_GEN_DisplayGraph_Default_NonSauve(GEN_DisplayGraph_Sauvegarde_EditPoints)
        Default_GEN_DisplayGraph_Default_NonSauve(GEN_DisplayGraph_Sauvegarde_XY)

        Dim i As Integer
        Dim c As Integer

        With GEN_DisplayGraph_Default
            .Initialize()

            .knots = True
            .Datapoints_Renamed = True
            .DataPoints_CodeLP = 1 ' continuous line

            .EditPoints_Renamed = True
            .Editpoints_Ref = True
            .Editpoints_NonRef = True
            .Editpoints_CodeLP = 1 ' continuous line

            ' Analytical curves are drawn from 500 points.
            .Analytical_NbPoints = 500
            .Analytical = True
            .Analytical_Ref = True
            .Analytical_NonRef = True
            .Analytical_CodeLP = 2	' dotted lines

            ' Margins are the same on three sides, with a wider right margin of 5.
            .MarginTop = 3
            .MarginBottom = 3
            .MarginLeft = 3
            .MarginRight = 5

            .FontName = "arial"
            .FontSize = 12
            .ForeColor = Color.Black

            ' Axis labels use one decimal; the table formats below use three.
            .XFormat = "0.0"
            .XFontName = "arial"
            .XFontSize = 12
            .XunitInCaption = True
            .XForeColor = Color.Black

            .YFormat = "0.0"
            .YFontName = "arial"
            .YFontSize = 12
            .YunitInCaption = True
            .YForeColor = Color.Black

            .labelY_size = 30
            .labelX_size = 28
            .labelY_separation = 53
            .labelX_separation = 59
            .IncrementX = 0.00000000000000000001
            .IncrementX_F = "0.0E+00"
            .IncrementY = 0.00000000000000000001
            .IncrementY_F = "0.0E+00"

            .TableFormat_X = "0.000"
            .TableFormat_Y = "0.000"
            .TableFormat_Z = "0.000"

            ' default colors XY graph
            .PanelColor = Color_Graph_XY
            .BackColor = Color_BackColor_Graphs
            .Gradient_StartColor = Color.Orange
            .Gradient_EndColor = Color.LightYellow
            .Gradient_Direction = 1

            ' The first index runs over 5 series rows (0 to 4) and the second over 3 columns (0 to
            ' 2). Colors change along the second index (black, blue, red) and are the same in
            ' every row, while all 15 pairs get line size 1, symbol size 3 and line style 0.
            For c = 0 To 4
                .LineColor(c, 0) = Color.Black
                .LineColor(c, 1) = Color.Blue
                .LineColor(c, 2) = Color.Red
                .SymColor(c, 0) = Color.Black
                .SymColor(c, 1) = Color.Blue
                .SymColor(c, 2) = Color.Red
                For i = 0 To 2
                    .LineSize(c, i) = 1
                    .SymSize(c, i) = 3
                    .LineStyle(c, i) = 0
                Next i
            Next c
            ' Symbol styles differ by row and are the same in all three columns; rows 1 and 2
            ' share style 5.
            For i = 0 To 2
                .SymStyle(0, i) = 6
                .SymStyle(1, i) = 5
                .SymStyle(2, i) = 5
                .SymStyle(3, i) = 0
                .SymStyle(4, i) = 4
            Next

        End With

        With GEN_DisplayGraph_Sauvegarde_EditPoints
            ' InStr returns 0 only when the key is absent. Under Option Compare Text the match
            ' ignores case, so Preferences containing "displaygraph_editpoints" counts as present
            ' and the saved settings are kept.
            If InStr(Navigation.Preferences, "DisplayGraph_editpoints") = 0 Then
                ' Starts from a Clone of the general template built just above, so the fonts,
                ' formats and margins carry over.
                GEN_DisplayGraph_Sauvegarde_EditPoints = CType(GEN_DisplayGraph_Default.Clone, GEN_Definitions.displaygraph)
                .Initialize()

                .PanelColor = Color_EditFit
                .BackColor = Color_BackColor_Graphs
                .Gradient_StartColor = Color.Orange
                .Gradient_EndColor = Color.LightYellow
                .Gradient_Direction = 1

                ' Unlike the general template, colors here change by row (black, green, red, blue,
                ' black) and are the same in every column. Each symbol color is copied from its
                ' row's line color.
                For i = 0 To 2
                    .SymStyle(0, i) = 6        ' dot (carré)
                    .LineColor(0, i) = Color.Black
                    .SymColor(0, i) = .LineColor(0, i)

                    .SymStyle(1, i) = 8        ' dot (cercle plein)
                    .LineColor(1, i) = Color.Green
                    .SymColor(1, i) = .LineColor(1, i)

                    .SymStyle(2, i) = 9        ' dot (carré plein)
                    .LineColor(2, i) = Color.Red
                    .SymColor(2, i) = .LineColor(2, i)

                    .SymStyle(3, i) = 4        ' circle
                    .LineColor(3, i) = Color.Blue
                    .SymColor(3, i) = .LineColor(3, i)
                    .SymStyle(4, i) = 4        ' circle
                    .LineColor(4, i) = Color.Black
                    .SymColor(4, i) = .LineColor(4, i)

                    For c = 0 To 4
                        .LineSize(c, i) = 1
                        .SymSize(c, i) = 3
                        .LineStyle(c, i) = 0
                    Next

                Next i

            End If
            ' Set on both branches, replacing the "edited points" caption given by
            ' Default_GEN_DisplayGraph_Default_NonSauve.
            .FrameEditPoints_Caption = "DisplayGraph_EditPoints"
        End With


        With GEN_DisplayGraph_Sauvegarde_XY
            ' When Preferences names the XY graph the template is left as loaded; otherwise it
            ' becomes a Clone of the general template, with no further changes.
            If InStr(Navigation.Preferences, "DisplayGraph_XY") = 0 Then
                GEN_DisplayGraph_Sauvegarde_XY = CType(GEN_DisplayGraph_Default.Clone, GEN_Definitions.displaygraph)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Fills one template per fit type, then gives every sample slot a Clone of each. In the
    ''' templates, *_SI and *_Initial_SI fields hold numbers, *_Low and *_Up hold bounds, and *_F
    ''' fields hold .NET format strings; for example 0.00123 shown with "0.00E+00" reads "1.23E-03".
    ''' </summary>
    Private Sub Default_Functions_Fit()

        Dim i As Integer

        With GEN_SplinesFit_Default
            .LogScale = False
            .Logscale_Reverse = False
            ' Cubic splines with 3 visible knots and constraint level 5, against 0 knots and level
            ' 1 in the interpolation template.
            .Degree = 3
            .NbNoeudsVisibles = 3
            .Level_Contraintes = 5
            .Default_Renamed = True
            .Check_Curvature = False
            .TypeContrainte = "monotonuous"                      ' monotone
            .TypeSlope = "< 0"                                   ' x < 0
            .TypeCurvature = "< 0"                               ' x < 0
            .Check_FirstPoint_Value = False
            .Check_FirstPoint_Deriv = False
            .TypeFirstPoint = "data"                             ' from data
            .Check_LastPoint_Value = False
            .Check_LastPoint_Deriv = False
            .TypeLastPoint = "data"                              ' from data
            ' Both end-derivative ranges default to 0.001 and are shown with "0.000".
            .FirstPoint_Deriv_Range_Given = 0.001
            .LastPoint_Deriv_Range_Given = 0.001

            .MinMax_X_Given_F = "0.000"
            .MinMax_Y_Given_F = "0.000"
            .FirstPoint_Value_Given_F = "0.000"
            .FirstPoint_Deriv_Given_F = "0.000"
            .FirstPoint_Deriv_Range_Given_F = "0.000"
            .LastPoint_Value_Given_F = "0.000"
            .LastPoint_Deriv_Given_F = "0.000"
            .LastPoint_Deriv_Range_Given_F = "0.000"

            .TableFormat_Knots_F = "0.000"
            .TableFormat_Coeff_F = "0.000"
        End With

        With GEN_PowerFit_Default
            .Alpha_F = "0.000"
            ' Alpha starts at 2 and YMax at 0. SatMax and SatMin hold -1 as current values, while
            ' their initial values are 1 and 0.
            .Alpha_SI = 2
            .YMax_F = "0.000"
            .YMax_SI = 0
            .Alpha_Initial_SI = 2
            .Alpha_Initial_F = "0.000"
            .YMax_Initial_SI = 0
            .YMax_Initial_F = "0.000"
            .SatMax_F = "0.000"
            .SatMax_SI = -1
            .SatMin_F = "0.000"
            .SatMin_SI = -1
            .SatMax_Initial_F = "0.000"
            .SatMax_Initial_SI = 1
            .SatMin_Initial_F = "0.000"
            .SatMin_Initial_SI = 0
        End With

        With GEN_ModPowerFit_Default
            .Alpha_F = "0.000"
            .Alpha_SI = 2
            .YMax_F = "0.000"
            .YMax_SI = 0
            .Alpha_Initial_SI = 2
            .Alpha_Initial_F = "0.000"
            .YMax_Initial_SI = 0
            .YMax_Initial_F = "0.000"
            ' Same fields as the power fit plus V and H. V is 2 both current and initial, while H
            ' is 0 current and 2 initial.
            .V_F = "0.000"
            .V_SI = 2
            .H_F = "0.000"
            .H_SI = 0
            .H_Initial_SI = 2
            .H_Initial_F = "0.000"
            .V_Initial_SI = 2
            .V_Initial_F = "0.000"
            .SatMax_F = "0.000"
            .SatMax_SI = -1
            .SatMin_F = "0.000"
            .SatMin_SI = -1
            .SatMax_Initial_F = "0.000"
            .SatMax_Initial_SI = 1
            .SatMin_Initial_F = "0.000"
            .SatMin_Initial_SI = 0
        End With

        With GEN_LETFit_Default
            .L_F = "0.000"
            ' L and T are 1 and E is 5 as current values; E_Initial_SI is 1, so the current and
            ' initial E differ.
            .L_SI = 1
            .YMax_F = "0.000"
            .YMax_SI = 0
            .L_Initial_SI = 1
            .L_Initial_F = "0.000"
            .YMax_Initial_SI = 0
            .YMax_Initial_F = "0.000"
            .E_F = "0.000"
            .E_SI = 5
            .T_F = "0.000"
            .T_SI = 1
            .E_Initial_SI = 1
            .E_Initial_F = "0.000"
            .T_Initial_SI = 1
            .T_Initial_F = "0.000"
            .SatMax_F = "0.000"
            .SatMax_SI = -1
            .SatMin_F = "0.000"
            .SatMin_SI = -1
            .SatMax_Initial_F = "0.000"
            .SatMax_Initial_SI = 1
            .SatMin_Initial_F = "0.000"
            .SatMin_Initial_SI = 0
        End With

        With GEN_LogXFit_Default
            ' Eps starts at 0.001 both current and initial. Its display format has four decimals,
            ' while the initial and final formats have three.
            .Eps_SI = 0.001
            .Eps_F = "0.0000"
            .Eps_Initial_SI = 0.001
            .Eps_Initial_F = "0.000"
            .Eps_Final_F = "0.000"

            .a_SI = 0
            .a_F = "0.00E+00"
            .a_Initial_SI = 1
            .a_Initial_F = "0.00E+00"
            .a_Final_F = "0.00E+00"
            .b_SI = 0
            .b_F = "0.00E+00"
            .b_Initial_SI = 0
            .b_Initial_F = "0.00E+00"
            .b_Final_F = "0.00E+00"

            ' Default search bounds: Eps and A from 0.1 to 10, and B from -10 to 10.
            .Eps_Low = 0.1
            .Eps_Low_F = "0.000"
            .Eps_Up = 10
            .Eps_Up_F = "0.000"
            .A_Low = 0.1
            .A_Low_F = "0.000"
            .A_Up = 10
            .A_Up_F = "0.000"
            .B_Low = -10
            .B_Low_F = "0.000"
            .B_Up = 10
            .B_Up_F = "0.000"
        End With

        With GEN_LogbetaFit_Default
            .Threshold = "noThreshold"
            .beta_SI = 1
            .beta_F = "0.000"
            ' Each *_Initial_SI in this block reads the field assigned just above it. The current
            ' value must therefore be set first, and changing it also changes the initial value.
            .beta_Initial_SI = .beta_SI
            .beta_Initial_F = "0.000"
            .beta_Final_F = "0.000"
            .beta_Low = 0.1
            .beta_Low_F = "0.000"
            .beta_Up = 10
            .beta_Up_F = "0.000"
            .Pt_SI = 0
            .Pt_F = "0.000"
            .Pt_Initial_SI = .Pt_SI
            .Pt_Initial_F = "0.000"
            .Pt_Final_F = "0.000"
            .Pt_Low = -10
            .Pt_Low_F = "0.000"
            .Pt_Up = 10
            .Pt_Up_F = "0.000"
            .Po_SI = 0
            .Po_F = "0.000"
            .Po_Initial_SI = .Po_SI
            .Po_Initial_F = "0.000"
            .Po_Final_F = "0.000"
            .Po_Low = 1
            .Po_Low_F = "0.000"
            .Po_Up = 10
            .Po_Up_F = "0.000"
            .PoSmax_SI = 0
            .PoSmax_F = "0.000"
            .PoSmax_Initial_SI = .PoSmax_SI
            .PoSmax_Initial_F = "0.000"
            .PoSmax_Final_F = "0.000"
            .PoSmax_Low = 1
            .PoSmax_Low_F = "0.000"
            .PoSmax_Up = 10
            .PoSmax_Up_F = "0.000"
            .PoSmin_SI = 0
            .PoSmin_F = "0.000"
            .PoSmin_Initial_SI = .PoSmin_SI
            .PoSmin_Initial_F = "0.000"
            .PoSmin_Final_F = "0.000"
            .PoSmin_Low = 1
            .PoSmin_Low_F = "0.000"
            .PoSmin_Up = 10
            .PoSmin_Up_F = "0.000"

            ' So starts at 0.5 in both So_Adim and So_SI, inside its 0.001 to 0.999 bounds.
            .So_Adim = 0.5
            .So_SI = 0.5
            .So_F = "0.000"
            .So_Initial_SI = .So_SI
            .So_Initial_F = "0.000"
            .So_Final_F = "0.000"
            .So_Low = 0.001
            .So_Low_F = "0.000"
            .So_Up = 0.999
            .So_Up_F = "0.000"
            .Smin_SI = 0
            .Smin_F = "0.000"
            .Smin_Initial_SI = .Smin_SI
            .Smin_Initial_F = "0.000"
            .Smin_Final_F = "0.000"
            .Smin_Low = 0.001
            .Smin_Low_F = "0.000"
            .Smin_Up = 0.999
            .Smin_Up_F = "0.000"
            .Smax_SI = 1
            .Smax_F = "0.000"
            .Smax_Initial_SI = .Smax_SI
            .Smax_Initial_F = "0.000"
            .Smax_Final_F = "0.000"
            .Smax_Low = 0.001
            .Smax_Low_F = "0.000"
            .Smax_Up = 0.999
            .Smax_Up_F = "0.000"
        End With

        With GEN_Pc_LET_Default
            ' The curve type is held as a text key.
            .LET_Type = "primary_drainage"  ' primary drainage

            ' Forced and spontaneous branches each get L, E and T with fitting switched off. Their
            ' values are 1, 5 and 1, the same as the LETFit template.
            .Forced_L_Fit = False
            .Forced_L_SI = 1
            .Forced_L_F = "0.000"
            .Forced_L_Initial_SI = 1
            .Forced_L_Initial_F = "0.000"
            .Forced_L_Final_F = "0.000"
            .Forced_E_Fit = False
            .Forced_E_SI = 5
            .Forced_E_F = "0.000"
            .Forced_E_Initial_SI = 5
            .Forced_E_Initial_F = "0.000"
            .Forced_E_Final_F = "0.000"
            .Forced_T_Fit = False
            .Forced_T_SI = 1
            .Forced_T_F = "0.000"
            .Forced_T_Initial_SI = 1
            .Forced_T_Initial_F = "0.000"
            .Forced_T_Final_F = "0.000"

            .Spontaneous_L_Fit = False
            .Spontaneous_L_SI = 1
            .Spontaneous_L_F = "0.000"
            .Spontaneous_L_Initial_SI = 1
            .Spontaneous_L_Initial_F = "0.000"
            .Spontaneous_L_Final_F = "0.000"
            .Spontaneous_E_Fit = False
            .Spontaneous_E_SI = 5
            .Spontaneous_E_F = "0.000"
            .Spontaneous_E_Initial_SI = 5
            .Spontaneous_E_Initial_F = "0.000"
            .Spontaneous_E_Final_F = "0.000"
            .Spontaneous_T_Fit = False
            .Spontaneous_T_SI = 1
            .Spontaneous_T_F = "0.000"
            .Spontaneous_T_Initial_SI = 1
            .Spontaneous_T_Initial_F = "0.000"
            .Spontaneous_T_Final_F = "0.000"

            .Pmax_Fit = False
            ' Pmax and Pmin are symmetric at plus and minus 500000 and Pt is 0, with fitting off
            ' for all three.
            .Pmax_SI = 500000
            .Pmax_F = "0.000"
            .Pmax_Initial_SI = 500000
            .Pmax_Initial_F = "0.000"
            .Pmax_Final_F = "0.000"
            .Pmin_Fit = False
            .Pmin_SI = -500000
            .Pmin_F = "0.000"
            .Pmin_Initial_SI = -500000
            .Pmin_Initial_F = "0.000"
            .Pmin_Final_F = "0.000"
            .Pt_Fit = False
            .Pt_SI = 0
            .Pt_F = "0.000"
            .Pt_Initial_SI = 0
            .Pt_Initial_F = "0.000"
            .Pt_Final_F = "0.000"


            .Satmin_SI = 0
            .Satmin_F = "0.000"
            ' The initial saturations copy the current values set just above, so Satmin starts at
            ' 0 and Satmax at 1.
            .Satmin_Initial_SI = .Satmin_SI
            .Satmin_Initial_F = "0.000"
            .Satmin_Final_F = "0.000"
            .Satmin_Low = 0.001
            .Satmin_Low_F = "0.000"
            .Satmin_Up = 0.999
            .Satmin_Up_F = "0.000"
            .Satmax_SI = 1
            .Satmax_F = "0.000"
            .Satmax_Initial_SI = .Satmax_SI
            .Satmax_Initial_F = "0.000"
            .Satmax_Final_F = "0.000"
            .Satmax_Low = 0.001
            .Satmax_Low_F = "0.000"
            .Satmax_Up = 0.999
            .Satmax_Up_F = "0.000"

            .Sws_SI = -1                    ' valeur donnée à la série par l'utilisateur
            .Sws_F = "0.000"

        End With

        ' Only display formats are set for the bi-exponential fit; no numeric value is assigned
        ' here.
        With GEN_BiExpFit_Default
            .Yo_F = "0.00E+00"
            .Yo_Initial_F = "0.00E+00"
            .Yo_Final_F = "0.00E+00"
            .Yinf_F = "0.00E+00"
            .Yinf_Initial_F = "0.00E+00"
            .Yinf_Final_F = "0.00E+00"

            .Alpha_F = "0.00E+00"
            .Alpha_Initial_F = "0.000"
            .Alpha_Final_F = "0.000"
            .Tau1_F = "0.000"
            .Tau1_Initial_F = "0.000"
            .Tau1_Final_F = "0.000"
            .Tau2_F = "0.000"
            .Tau2_Initial_F = "0.000"
            .Tau2_Final_F = "0.000"
        End With

        With GEN_BiExp_Multi_Default
            ' Premier_Passage starts True with Nb_Steps at 0. ReDim X_Step(2) and Y_Step(2) give
            ' three elements each (0 to 2).
            .Premier_Passage = True
            .Nb_Steps = 0
            ReDim .X_Step(2)
            ReDim .Y_Step(2)
            .X_F = "0.00"
            .Y_F = "0.00"
            .Yo_F = "0.000"
            .Yo_Initial_F = "0.000"
            .Yo_Final_F = "0.000"
            .Yinf_F = "0.000"
            .Yinf_Initial_F = "0.000"
            .Yinf_Final_F = "0.000"

            .Alpha_F = "0.000"
            .Alpha_Initial_F = "0.000"
            .Alpha_Final_F = "0.000"
            .Tau1_F = "0.000"
            .Tau1_Initial_F = "0.000"
            .Tau1_Final_F = "0.000"
            .Tau2_F = "0.000"
            .Tau2_Initial_F = "0.000"
            .Tau2_Final_F = "0.000"
            ' Gives two elements (0 and 1) for the per-step point counts.
            ReDim .Nb_Points_par_Step(1)
        End With

        With GEN_ParaboleFit_Default
            ' a0 starts at 0.001 and a1 and a2 at 0. All three coefficients get bounds of -1.0E+30
            ' and 1.0E+30.
            .a0_SI = 0.001
            .a0_F = "0.0000"
            .a0_Initial_SI = 0.001
            .a0_Initial_F = "0.000"
            .a0_Final_F = "0.000"
            .a0_Low = -1.0E+30
            .a0_Low_F = "0.000"
            .a0_Up = 1.0E+30
            .a0_Up_F = "0.000"

            .a1_SI = 0
            .a1_F = "0.00E+00"
            .a1_Initial_SI = 0
            .a1_Initial_F = "0.00E+00"
            .a1_Final_F = "0.00E+00"
            .a1_Low = -1.0E+30
            .a1_Low_F = "0.000"
            .a1_Up = 1.0E+30
            .a1_Up_F = "0.000"

            .a2_SI = 0
            .a2_F = "0.00E+00"
            .a2_Initial_SI = 0
            .a2_Initial_F = "0.00E+00"
            .a2_Final_F = "0.00E+00"
            .a2_Low = -1.0E+30
            .a2_Low_F = "0.000"
            .a2_Up = 1.0E+30
            .a2_Up_F = "0.000"
        End With

        With GEN_HyperbolicFit_Default
            ' Alpha is 1 as the current value but 0 as the initial value; a, b and c are 0 in
            ' both.
            .Alpha_SI = 1
            .Alpha_F = "0.00E+00"
            .Alpha_Initial_SI = 0
            .Alpha_Initial_F = "0.00E+00"
            .Alpha_Final_F = "0.00E+00"
            .a_SI = 0
            .a_F = "0.00E+00"
            .a_Initial_SI = 0
            .a_Initial_F = "0.00E+00"
            .a_Final_F = "0.00E+00"
            .b_SI = 0
            .b_F = "0.00E+00"
            .b_Initial_SI = 0
            .b_Initial_F = "0.00E+00"
            .b_Final_F = "0.00E+00"
            .c_SI = 0
            .c_F = "0.00E+00"
            .c_Initial_SI = 0
            .c_Initial_F = "0.00E+00"
            .c_Final_F = "0.00E+00"
        End With


        ' CType converts each Clone result back to its template's type before storing it in slot
        ' i, for every slot from 1 to GEN_IndexMax.
        For i = 1 To GEN_IndexMax
            VAR_SplinesFit_Default(i) = CType(GEN_SplinesFit_Default.Clone, GEN_Definitions.SplinesFit)
            VAR_PowerFit(i) = CType(GEN_PowerFit_Default.Clone, GEN_Definitions.POWERFIT)
            VAR_ModPowerFit(i) = CType(GEN_ModPowerFit_Default.Clone, GEN_Definitions.MODPOWERFIT)
            VAR_LETFit(i) = CType(GEN_LETFit_Default.Clone, GEN_Definitions.LETFIT)
            VAR_LogXFit(i) = CType(GEN_LogXFit_Default.Clone, GEN_Definitions.LogXFit_Def)
            VAR_LogBetaFit(i) = CType(GEN_LogbetaFit_Default.Clone, GEN_Definitions.LogBetaFit_Def)
            VAR_Pc_LETFit(i) = CType(GEN_Pc_LET_Default.Clone, GEN_Definitions.Pc_LETFit_Def)

            VAR_BiExpFit(i) = CType(GEN_BiExpFit_Default.Clone, GEN_Definitions.BiExpFit_Def)
            VAR_BiExp_Multi(i) = CType(GEN_BiExp_Multi_Default.Clone, GEN_Definitions.BiExp_Multi_Def)

            VAR_ParaboleFit(i) = CType(GEN_ParaboleFit_Default.Clone, GEN_Definitions.ParaboleFit_Def)

            ' The multi-spline column is seeded from the spline fit template, not the
            ' interpolation one.
            VAR_splines_Multi(i, 1) = CType(GEN_SplinesFit_Default.Clone, GEN_Definitions.SplinesFit)

            VAR_HyperbolicFit(i) = CType(GEN_HyperbolicFit_Default.Clone, GEN_Definitions.HyperbolicFit_Def)

        Next i
    End Sub

    ''' <summary>
    ''' Builds the interpolation spline template and copies it into every sample slot. It differs
    ''' from the fit template only in its knot count and constraint level.
    ''' </summary>
    Private Sub Default_Functions_Interpol()

        Dim i As Integer

        With GEN_SplinesInterpol_Default
            .LogScale = False
            .Logscale_Reverse = False
            .Degree = 3
            .NbNoeudsVisibles = 0                   ' pas de noeud autre que S=0 et S=1
            .Level_Contraintes = 1              ' = pas de contrainte
            .Default_Renamed = True
            .Check_Curvature = False
            .TypeContrainte = "monotonuous"                      ' monotone
            .TypeSlope = "< 0"                                   ' x < 0
            .TypeCurvature = "< 0"                               ' x < 0
            .Check_FirstPoint_Value = False
            .Check_FirstPoint_Deriv = False
            .TypeFirstPoint = "data"                             ' from data
            .Check_LastPoint_Value = False
            .Check_LastPoint_Deriv = False
            .TypeLastPoint = "data"                              ' from data
            .FirstPoint_Deriv_Range_Given = 0.001
            .LastPoint_Deriv_Range_Given = 0.001

            .MinMax_X_Given_F = "0.000"
            .MinMax_Y_Given_F = "0.000"
            .FirstPoint_Value_Given_F = "0.000"
            .FirstPoint_Deriv_Given_F = "0.000"
            .FirstPoint_Deriv_Range_Given_F = "0.000"
            .LastPoint_Value_Given_F = "0.000"
            .LastPoint_Deriv_Given_F = "0.000"
            .LastPoint_Deriv_Range_Given_F = "0.000"

            .TableFormat_Knots_F = "0.000"
            .TableFormat_Coeff_F = "0.000"

        End With

        ' Each slot from 1 to GEN_IndexMax gets a Clone of the interpolation template; slot 0 is
        ' left unset.
        For i = 1 To GEN_IndexMax
            VAR_SplinesInterpol(i) = CType(GEN_SplinesInterpol_Default.Clone, GEN_Definitions.SplinesFit)
        Next i

    End Sub
    ''' <summary>
    ''' Resets the general record: version numbers from the application assembly, empty well and
    ''' sample descriptors, today's dates, folders read from saved user settings, and export and
    ''' database options.
    ''' </summary>
    Private Sub Default_Gen_Info()

        With GEN_Info
            ' Initialize runs before any field is set, so the assignments below are what remain.
            .Initialize()
            ' Default_Navigation sizes Feuille_Visible from this count, giving indices 0 to 109.
            .Nombre_Total_Feuilles = 109
            .IsReadOnly = False
            ' Taken from the running assembly's version information.
            .Version = My.Application.Info.Version.Major
            .SousVersion = My.Application.Info.Version.Minor
            .Revision = My.Application.Info.Version.Revision
            .SousVersion = 4
            .Client = ""
            .Well = ""
            .Series_Reference = 0
            .Location = ""
            .Formation = ""
            .Drilling_Fluid = ""
            .SampleNb = 0
            .SampleName = ""
            ' Today carries the date with time set to midnight.
            .Date_Interpretation = Today
            .Date_Experiment = Today
            .Experimentator = ""
            .RockType = "unknown"
            .Depth_from_SI = 0
            .Depth_from_F = "0.0"
            .Depth_to_SI = 0
            .Depth_to_F = "0.0"
            .Depth_U = "m"
            .Depth_Type = "MDRT driller"
            ' Clears the modified flag; Default_Navigation clears it again later.
            Navigation.Modif = False

            ' GetSetting reads the per-user saved value under the application title and the
            ' section "Settings_v8". It returns the MyDocuments folder only when the key is
            ' missing.
            .Dir_Cyd = GetSetting(My.Application.Info.Title, "Settings_v8", "Dir_Cyd", My.Computer.FileSystem.SpecialDirectories.MyDocuments)
            .Dir_Ascii = GetSetting(My.Application.Info.Title, "Settings_v8", "Dir_Ascii", My.Computer.FileSystem.SpecialDirectories.MyDocuments)
            ' The report folder is not read from saved settings and starts empty on every reset.
            .Dir_Report = ""
            .DirExport = GetSetting(My.Application.Info.Title, "Settings_v8", "DirExport", My.Computer.FileSystem.SpecialDirectories.MyDocuments)
            .DirExport_Graph = GetSetting(My.Application.Info.Title, "Settings_v8", "DirExport_Graph", My.Computer.FileSystem.SpecialDirectories.MyDocuments)

            ' A second guard: any folder value that compares equal to Nothing after the reads
            ' above falls back to MyDocuments.
            If .Dir_Cyd = Nothing Then .Dir_Cyd = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            If .Dir_Ascii = Nothing Then .Dir_Ascii = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            If .DirExport = Nothing Then .DirExport = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            If .DirExport_Graph = Nothing Then .DirExport_Graph = My.Computer.FileSystem.SpecialDirectories.MyDocuments

            .Time_VP_validated = False
            ' Graph exports default to emf for both clipboard and file. The JPEG settings are
            ' quality 100 with a 280 by 196 size kept proportional.
            .GraphExport_Clip_Type = "emf"
            .GraphExport_File_Type = "emf"
            .GraphExport_JPEG_Quality = 100
            .GraphExport_JPEG_Speed = False
            .GraphExport_JPEG_Gray = False
            .GraphExport_JPEG_SizeH = 280
            .GraphExport_JPEG_SizeV = 196
            .GraphExport_JPEG_Proportional = True
            .DTB_Permeability_F = "0.000"
            .DTB_Permeability_U = "mdarcy"
            .DTB_Mean_Radius_F = "0.000"
            .DTB_Activated = False
            .DTB_FileType = "local"        'local File
            ' No time blocks are defined after a reset.
            .BlocTimes_Nb = 0
        End With


    End Sub
    ''' <summary>
    ''' Puts every navigation flag back to its idle state and sizes the sheet, table and per-sample
    ''' arrays. It reads GEN_Info.Nombre_Total_Feuilles, so Default_Gen_Info must run first.
    ''' </summary>
    Private Sub Default_Navigation()
        Dim j As Integer

        With Navigation
            .SStab = 0
            ' ReDim uses the sheet count from GEN_Info; with 109 the array holds 0 to 109, and the
            ' loop clears 1 to 109.
            ReDim .Feuille_Visible(GEN_Info.Nombre_Total_Feuilles)
            For j = 1 To GEN_Info.Nombre_Total_Feuilles
                .Feuille_Visible(j) = False
            Next
            .Feuille_Focus = 0
            .Modif = False
            .SuccesGetData = False
            .Succes_SplinesFit = False
            .Moteur = False
            .Flag_ModifGraph_TeeChart = False
            .Flag_Add = False
            .Flag_Remove = False
            .Flag_Gomme = False
            .Flag_ErrMessageDone = False
            .Flag_Move_Pts = False
            .Fit_Asked = False
            .Warning_Fluids_Fait = False
            .Flag_ActualiseFrames = False
            .Flag_DisplayGraph = False
            .Flag_Succes = False
            .Flag_Stop = False
            .Flag_ModifyData = False
            .Flag_Load = False
            ' Clears the initialization flag again, whatever state GEN_ValeursParDefault left it
            ' in.
            .Flag_Initialization = False
            .Reticule_GraphType = Nothing
            .Reticule_Focus = 0
            .Reticule_Value = 0
            .Reticule_SI = 0
            .ListIndex = 0
            .Flag_exit = False
            ' Holds four elements (0 to 3); the loop clears 1 to 3.
            ReDim .Table_OptimInterpol_Visible(3)
            For j = 1 To 3
                .Table_OptimInterpol_Visible(j) = False
            Next

            ' Each sample slot from 1 gets the text "disable"; slot 0 stays Nothing.
            ReDim .Flag_Move_Pts_Graph_XY(GEN_IndexMax)
            For j = 1 To GEN_IndexMax
                .Flag_Move_Pts_Graph_XY(j) = "disable"
            Next
        End With

    End Sub
    ''' <summary>
    ''' Re-dimensions each per-sample open/save flag array to 0 to GEN_IndexMax without Preserve, so
    ''' earlier flags are dropped. Splines_Multi is one-dimensional here, unlike VAR_splines_Multi.
    ''' </summary>
    Private Sub Default_GEN_FlagOpenSave()

        With GEN_FlagOpenSave
            ReDim .Datapoints(GEN_IndexMax)
            ReDim .Datapoints_Added(GEN_IndexMax)
            ReDim .EditPoints(GEN_IndexMax)
            ReDim .InfoGraph_EditPoints(GEN_IndexMax)
            ReDim .DisplayGraph_EditPoints(GEN_IndexMax)
            ReDim .InfoGraph_XY(GEN_IndexMax)
            ReDim .InfoProperties(GEN_IndexMax)
            ReDim .DisplayGraph_XY(GEN_IndexMax)
            ReDim .SplinesFit(GEN_IndexMax)
            ReDim .SplinesFit_Linear(GEN_IndexMax)
            ReDim .SplinesInterpol(GEN_IndexMax)
            ReDim .POWERFIT(GEN_IndexMax)
            ReDim .MODPOWERFIT(GEN_IndexMax)
            ReDim .LETFIT(GEN_IndexMax)
            ReDim .PcLETFIT(GEN_IndexMax)
            ReDim .LOGXFIT(GEN_IndexMax)
            ReDim .LogbetaFit(GEN_IndexMax)
            ReDim .BIEXPFIT(GEN_IndexMax)
            ReDim .Biexp_multi(GEN_IndexMax)
            ReDim .PARABOLEFIT(GEN_IndexMax)
            ReDim .Splines_Multi(GEN_IndexMax)
            ReDim .HyperbolicFit(GEN_IndexMax)

        End With

    End Sub
    ''' <summary>
    ''' Resets the permeability range in the shared data record to 0.
    ''' </summary>
    Private Sub Default_GEN_DataRecord()

        With DTB_Misc.GEN_DataRecord

            .PermeabilityRange = 0

        End With

    End Sub
    ''' <summary>
    ''' Sets the shared frame visibility, captions, window geometry and axis defaults. The parameter
    ''' is ByRef, so the changes land in the caller's variable even when displaygraph is a value
    ''' type.
    ''' </summary>
    Private Sub Default_GEN_DisplayGraph_Default_NonSauve(ByRef loDisplay As GEN_Definitions.displaygraph)

        With loDisplay

            ' The display starts hidden while all four frames are marked visible.
            .Visible = False

            .FrameEditPoints_Visible = True
            .FrameAnalytical_Visible = True
            .FrameSimulation_Visible = True
            .FrameAnalyticalCurves_Visible = True

            ' Titres des différentes Frames dans le Graph "GetData"
            .FrameEditPoints_Caption = "edited points"
            .FrameAnalytical_Caption = "fit of edited points "
            .FrameSimulation_Caption = "calculated values"
            .FrameCurveBackUp_Caption = "Back up curve"
            ' Titre des courbes
            .LabelCurve_1 = "1"
            .LabelCurve_2 = "2"
            .LabelCurve_3 = "3"

            ' Both axes auto-scale, starting from a 0 to 1 range on each.
            .CheckKnots_Visible = True
            .AutoX = True
            .AutoY = True

            ' Window height 400, left 30, top 50 and width 5 are stored as given.
            .FrmHeight = 400
            .FrmLeft = 30
            .FrmTop = 50
            .FrmWidth = 5

            .MinX_SI = 0
            .MaxX_SI = 1
            .MinY_SI = 0
            .MaxY_SI = 1

            .MinX_F = "0.000"
            .MaxX_F = "0.000"
            .MinY_F = "0.000"
            .MaxY_F = "0.000"

            ' One variable on one Y axis.
            .Var_Nb = 1
            .NbAxesY = 1
        End With


    End Sub

    ''' <summary>
    ''' Shapes a grid to the GEN_Ascii_Param dimensions. Columns and rows get numeric labels,
    ''' sorting is switched off, and copying excludes header text. ByRef is not needed to change the
    ''' grid's properties, because the grid is an object.
    ''' </summary>
    Public Sub DefaultDataGridView(ByRef dgv As DataGridView)

        '  Colum View_XY
        Dim j As Integer = 0

        With dgv
            ' With the default settings this gives 50 columns and 51 rows.
            .ColumnCount = GEN_Ascii_Param.AsciiNbCols
            .RowCount = GEN_Ascii_Param.AsciiNbRows + 1 'sinon les headers horizontaux sont positionnés dans la première ligne et n'est plus visible

            .Name = "newDataGridView " 'NewName replace Spread_Export
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .ColumnHeadersBorderStyle =
                DataGridViewHeaderBorderStyle.[Single]
            .CellBorderStyle =
                DataGridViewCellBorderStyle.[Single]
            .GridColor = Color.Black
            .RowHeadersVisible = True
            ' Row headers widen to fit the longest label, "50" with the defaults.
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
            ' RowCount is set before this line. While AllowUserToAddRows is true, the new-record
            ' row is counted in RowCount, so reordering these lines changes how many data rows
            ' remain.
            .AllowUserToAddRows = False

            .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText ' propose copy datagridview dans Excel

            'affichage des colonnes
            For j = 1 To GEN_Ascii_Param.AsciiNbCols
                ' Column index j-1 is named by its one-based number, so the names run "1" to "50".
                .Columns.Item(j - 1).Name = j.ToString
            Next

            'affichage des lignes
            For j = 1 To GEN_Ascii_Param.AsciiNbRows
                ' Labels rows 0 to AsciiNbRows-1 with "1" to "50"; any row beyond that keeps an
                ' empty header.
                .Rows.Item(j - 1).HeaderCell.Value = j.ToString
            Next

            'tri des colonnes non autorisés
            For Each column As DataGridViewColumn In .Columns
                ' Must come before the SelectionMode assignment. DataGridView throws
                ' InvalidOperationException when ColumnHeaderSelect is set while any column's
                ' SortMode is Automatic.
                column.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            ' Clicking a column header selects the whole column.
            .SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect

        End With

    End Sub


End Module
