' Keeps this form's input frame in step with the shared Purcell record, enables report options
' according to the data and parameters present, imports a pressure/volume table from a text
' report, and builds graph series: edit points, a Leverett-style analytical curve and the reticule
' position. Values are stored in SI and shown by dividing by Factor_Unit or by a graph's
' UnitXFactor/UnitYFactor and then subtracting its shift. The global Indice selects the active
' data or graph set. Several routines save it, switch it to set 1 or to set 14–16 so that
' GEN_Calcul_XAdim and Calcul_Analytical work on that set, and then restore it. Actualise_Frames
' ends by calling Ascii_Check_Parameters, so the report checkboxes are re-evaluated each time the
' frame is refreshed.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Math

#Disable Warning BC42105, BC42106, BC42107, BC42353, BC42362
Partial Friend Class frmPUR_Home
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies every Purcell input into its text box and unit combo. Navigation.Flag_ActualiseFrames
    ''' stays True for the whole run. On Error Resume Next skips a failing line and carries on, so
    ''' the flag is still cleared at the end.
    ''' </summary>
    Public Sub Actualise_Frames()
        Dim i As Short
        Dim x As Double
        Dim Unit As String
        Dim Value As Double

        On Error Resume Next

        Navigation.Flag_ActualiseFrames = True
        With Purcell

            ' Older raw-data type names are mapped to the current combo entries, so that setting
            ' Text below selects an existing item.
            If .Type_RawData = "ASCII" Then .Type_RawData = "cumulative volume"
            If .Type_RawData = "Autopore IFP" Then .Type_RawData = "Autopore .rpt"

            cboType_RawData.Text = .Type_RawData
            ' The second combo entry works from sample mass and bulk density, and total volume is
            ' disabled. Every other type uses total volume and disables mass and density.
            If cboType_RawData.SelectedIndex = 1 Then
                txtSampleMass.Enabled = True
                txtBulkDensity.Enabled = True
                cboUnit_BulkDensity.Enabled = True
                cboUnit_SampleMass.Enabled = True
                txttotalVolume.Enabled = False
                cboUnit_TotalVolume.Enabled = False
            Else
                txtSampleMass.Enabled = False
                txtBulkDensity.Enabled = False
                cboUnit_BulkDensity.Enabled = False
                cboUnit_SampleMass.Enabled = False
                txttotalVolume.Enabled = True
                cboUnit_TotalVolume.Enabled = True
            End If

            ' An empty unit is defaulted before the conversion. The SI value is divided by the
            ' factor for the shown unit. For example, with a factor of 0.001, an IFT_SI of 0.48
            ' displays as 480.
            If .IFT_U = "" Then .IFT_U = "dyn/cm"
            cboUnit_IFT.Text = .IFT_U
            Value = .IFT_SI
            Unit = "IFT"
            x = Value / Factor_Unit(Unit, .IFT_U)
            txtIFT.Text = Format(x, .IFT_F)
            ' The format string is stored on the control next to the formatted text.
            txtIFT.AccessibleDescription = .IFT_F

            If .Theta_U = "" Then .Theta_U = "degree"
            cboUnit_Theta.Text = .Theta_U
            Value = .Theta_SI
            Unit = "angle"
            x = Value / Factor_Unit(Unit, .Theta_U)
            txtTheta.Text = Format(x, .Theta_F)
            txtTheta.AccessibleDescription = .Theta_F

            If .TotalVolume_U = "" Then .TotalVolume_U = "cm3"
            cboUnit_TotalVolume.Text = .TotalVolume_U
            Value = .TotalVolume_SI
            Unit = "volume"
            x = Value / Factor_Unit(Unit, .TotalVolume_U)
            txttotalVolume.Text = Format(x, .TotalVolume_F)
            txttotalVolume.AccessibleDescription = .TotalVolume_F

            If .SampleMass_U = "" Then .SampleMass_U = "g"
            cboUnit_SampleMass.Text = .SampleMass_U
            Value = .SampleMass_SI
            Unit = "mass"
            x = Value / Factor_Unit(Unit, .SampleMass_U)
            txtSampleMass.Text = Format(x, .SampleMass_F)
            txtSampleMass.AccessibleDescription = .SampleMass_F

            If .BulkDensity_U = "" Then .BulkDensity_U = "g/cm3"
            cboUnit_BulkDensity.Text = .BulkDensity_U
            Value = .BulkDensity_SI
            Unit = "density"
            x = Value / Factor_Unit(Unit, .BulkDensity_U)
            txtBulkDensity.Text = Format(x, .BulkDensity_F)
            txtBulkDensity.AccessibleDescription = .BulkDensity_F

            ' A porosity unit stored as "0.00" is treated the same as an unset one.
            If .Porosity_U = "0.00" Then .Porosity_U = "frac."
            If .Porosity_U = "" Then .Porosity_U = "frac."
            cboUnit_Porosity.Text = .Porosity_U
            Value = .Porosity_SI
            Unit = "porosity"
            x = Value / Factor_Unit(Unit, .Porosity_U)
            txtPorosity.Text = Format(x, .Porosity_F)
            txtPorosity.AccessibleDescription = .Porosity_F

            ' When Flag_Modif_Combo is set, the curve-type list is left as it is. Otherwise it is
            ' rebuilt from the three curve flags, and the first entry becomes the default display
            ' curve. If no flag is set, Items(0) fails and the error handler moves past it.
            If Purcell.Flag_Modif_Combo Then
            Else
                cboPUR_curveType.Items.Clear()
                If .CurveType_Intrusion Then cboPUR_curveType.Items.Add("intrusion")
                If .CurveType_Extrusion Then cboPUR_curveType.Items.Add("extrusion")
                If .CurveType_2ndIntrusion Then cboPUR_curveType.Items.Add("2nd intrusion")
                If .Display_CurveType = "" Then .Display_CurveType = CStr(cboPUR_curveType.Items(0))
                cboPUR_curveType.Text = .Display_CurveType
            End If

            ' Sets 14, 15 and 16 hold intrusion, extrusion and 2nd intrusion. An empty curve type
            ' is treated as intrusion, and the matching mean radius feeds the display below.
            Select Case .Display_CurveType
                Case "intrusion", ""
                    cboFit_Type.Text = VAR_InfoProperties(14).Analytical_Type
                    Value = .MeanRadius_Intrusion_SI
                Case "extrusion"
                    cboFit_Type.Text = VAR_InfoProperties(15).Analytical_Type
                    Value = .MeanRadius_Extrusion_SI
                Case "2nd intrusion"
                    cboFit_Type.Text = VAR_InfoProperties(16).Analytical_Type
                    Value = .MeanRadius_2ndIntrusion_SI

            End Select

            If .MeanRadius_U = "" Then .MeanRadius_U = "micron"
            cboUnit_MeanRadius.Text = .MeanRadius_U
            Unit = "length"
            x = Value / Factor_Unit(Unit, .MeanRadius_U)
            txtMeanRadius.Text = Format(x, .MeanRadius_F)
            txtMeanRadius.AccessibleDescription = .MeanRadius_F

            If .DoublePorosity Then
                optionDoublePorosity.Checked = True
            Else
                optionSingleporosity.Checked = True
            End If

            ' Runs after all fields are filled, so the availability labels reflect the values just
            ' shown.
            Ascii_Check_Parameters()

            ' CShort(True) is -1, and negating it gives 1, which is Checked. False gives 0, which
            ' is Unchecked.
            CheckReport_Pc_Res.CheckState = -CShort(.Report_Pc_Res)
            CheckReport_Intrusion.CheckState = -CShort(.Report_Intrusion)
            CheckReport_Perm.CheckState = -CShort(.Report_Perm)
            CheckReport_Extrusion.CheckState = -CShort(.Report_Extrusion)

        End With

        Navigation.Flag_ActualiseFrames = False
    End Sub
    ''' <summary>
    ''' Clears the four hint labels and then enables each report checkbox from the data point counts
    ''' and the stored parameters. When a box is disabled, its Report_* flag is also cleared, so a
    ''' disabled option cannot stay requested.
    ''' </summary>
    Private Sub Ascii_Check_Parameters()
        Dim i As Short
        Dim x As Boolean

        For i = 0 To 3
            lblAscii(i).Text = ""
        Next i

        With Purcell
            CheckReport_Intrusion.Enabled = (VAR_DataPoints(14).NbPoints > 0)

            If CheckReport_Intrusion.Enabled = False Then
                lblAscii(0).Text = "no data"
            Else

                ' The product is zero if any one of IFT, cos(theta), permeability or porosity is
                ' zero. This only sets a hint; the intrusion box stays enabled.
                If .IFT_SI * Cos(.Theta_SI) * .Leverett_Perm_Pc_Hg_SI * .Leverett_Porosity_Pc_Hg_SI = 0 Then
                    lblAscii(0).Text = "no J check: IFT, theta, K/Phi"
                End If

            End If

            CheckReport_Extrusion.Enabled = (VAR_DataPoints(15).NbPoints > 0)

            If CheckReport_Extrusion.Enabled = False Then
                lblAscii(3).Text = "no data"
                .Report_Extrusion = False
            End If

            ' x ends up as the enable state for the Pc_Res report. It is False when both sets 14
            ' and 15 are empty.
            If VAR_DataPoints(15).NbPoints < 1 And VAR_DataPoints(14).NbPoints < 1 Then
                lblAscii(1).Text = "no data"
                x = False
            Else
                ' x is True when at least one Leverett parameter, CoefIFT or the density
                ' difference between the two fluids has a magnitude above 1e-30.
                x = ((Abs(.CoefIFT) > 1.0E-30) Or (Abs(.Leverett_IFT_Pc_SI) > 1.0E-30) Or (Abs(.Leverett_Theta_Pc_SI) > 1.0E-30) Or (Abs(.Leverett_Perm_Pc_Hg_SI) > 1.0E-30) Or (Abs(.Leverett_Perm_Pc_Res_SI) > 1.0E-30) Or (Abs(.Leverett_Porosity_Pc_Hg_SI) > 1.0E-30) Or (Abs(.Leverett_Porosity_Pc_Res_SI) > 1.0E-30) Or (Abs(RefFluid.Density_SI - NonRefFluid.Density_SI) > 1.0E-30))
                If x = False Then
                    lblAscii(1).Text = "check: K/Phi, fluids, Kr."
                Else

                    ' A zero viscosity product only adds a hint label; x stays True.
                    If RefFluid.Viscosity_SI * NonRefFluid.Viscosity_SI < 1.0E-30 Then
                        lblAscii(1).Text = "no watercut check: visc., Kr"
                    End If

                End If
            End If

            CheckReport_Pc_Res.Enabled = x

            If CheckReport_Pc_Res.Enabled = False Then .Report_Pc_Res = False

            ' x is reused here for the permeability report. Without intrusion data, the report is
            ' disabled whatever the fitted values are.
            If VAR_DataPoints(14).NbPoints <= 0 Then
                lblAscii(2).Text = "no intrusion data"
                x = False
            Else

                ' If neither the Thomeer permeability nor the Swanson value exists, the report is
                ' disabled. If only one exists, the report is enabled and the label names the
                ' missing one.
                If Abs(.PUR_Thomeer_Perm_SI) < 1.0E-30 And Abs(.PUR_Swanson_Sb_SI) < 1.0E-30 Then
                    x = False
                    lblAscii(2).Text = "calculate first"
                Else

                    ' This is a single-line If whose Else part holds a second single-line If, so
                    ' at most one of the two labels is written.
                    If Abs(.PUR_Thomeer_Perm_SI) < 1.0E-30 Then lblAscii(2).Text = "no Thomeer: calculate first" Else If Abs(.PUR_Swanson_Sb_SI) < 1.0E-30 Then lblAscii(2).Text = "no Swanson: calculate first"

                    x = True
                End If
            End If

            CheckReport_Perm.Enabled = x

            If CheckReport_Perm.Enabled = False Then .Report_Perm = False

        End With
    End Sub

    ''' <summary>
    ''' Reads a report file field by field with Input on file number 1. The fields come in a fixed
    ''' order: one skipped, the sample name, the mass, three fields of which the last is theta, the
    ''' IFT, the Hg density, one skipped, then pressure/volume pairs. Flag_Succes is True only when
    ''' the whole read completes.
    ''' </summary>
    Private Sub PUR_autopore_rpt()
        On Error GoTo Error_RoutineI

        Dim FileDelta As String
        Dim FileSigma As String
        Dim Index As Integer
        Dim Line As String
        Dim _Flag_Negative_Value As Boolean = False
        Dim _Msg As Object
        Dim _Style As Object
        Dim _Title As Object
        Dim _Response As Object

        Navigation.Flag_Succes = False

        ' Confirmation is asked only when set 1 already holds more than one point. No or Cancel
        ' leave the routine with Flag_Succes False.
        If VAR_DataPoints(1).NbPoints > 1 Then
            _Msg = "this action will erease the existing data. Continue ?"
            _Style = MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2
            _Title = "new data points"

            _Response = MsgBox(_Msg, _Style, _Title)
            Select Case _Response
                Case MsgBoxResult.No
                    Exit Sub
                Case MsgBoxResult.Cancel
                    Exit Sub
            End Select
        End If

        ' Modif is set before the dialog, so a cancelled dialog still leaves it True.
        Navigation.Modif = True
        'lecture du fichier

        With frmGEN_Main.dlgCommonDialogOpen
            .InitialDirectory = GEN_Info.Dir_Cyd
            .FileName = ""
            .Title = "Open autopore rpt File"
            .Filter = "all the files (*.*)|*.*|text files (*.txt)|*.txt|autopore (*.rpt)|*.rpt"
            .FilterIndex = 3
            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then _
                Exit Sub

            If Len(.FileName) = 0 Then Exit Sub

            GEN_Info.FileAscii = .FileName
            ' DirectoryInfo.Name returns the last path segment, which is the bare file name used
            ' in the messages.
            GEN_Info.FileAsciiShort = New System.IO.DirectoryInfo(.FileName).Name
            GEN_Info.Dir_Cyd = System.IO.Directory.GetParent(GEN_Info.FileAscii).ToString & IO.Path.DirectorySeparatorChar
        End With

        ' File number 1 is closed first, so the FileOpen below does not fail on a number already
        ' in use.
        FileClose(1)
        FileOpen(1, GEN_Info.FileAscii, OpenMode.Input)

        Input(1, Line)

        'read the sample
        Input(1, GEN_Info.SampleName)

        'read the mass
        Input(1, Line)
        With Purcell
            .Mass = Factor_Unit("mass", "g") * Double.Parse(Line)
        End With

        Input(1, Line)
        Input(1, Line)
        ' After these three reads, Line holds the third field, which is parsed as theta in
        ' degrees.
        Input(1, Line)

        'read IFT and theta
        With Purcell
            .Theta_SI = Factor_Unit("angle", "degree") * Double.Parse(Line)
        End With

        Input(1, Line)

        With Purcell
            .IFT_SI = Factor_Unit("IFT", "dyn/cm") * Double.Parse(Line)
        End With


        ' The Hg density is read straight into the field, with no unit conversion.
        Input(1, PUR_Misc.Purcell.HgDensity)
        Input(1, Line)

        ' The imported pairs go into set 2. X is read in psi and Y in cm3, and both are converted
        ' to SI with factors looked up from the set's unit types.
        With VAR_DataPoints(2)
            .UnitX = "psi"
            .UnitY = "cm3"
            .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
            .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
            .NbPoints = 0

            ' Each pass reads two fields. An empty pressure field ends the table before EOF.
            While EOF(1) = False
                Input(1, Line)
                Input(1, FileDelta)

                If Line = "" Then Exit While

                .NbPoints = .NbPoints + 1
                Index = .NbPoints
                ' ReDim Preserve may only grow the last dimension, which is why points are indexed
                ' there. Index 0 is unused, and column 3 is allocated but not filled here.
                ReDim Preserve .Values_SI(3, Index)
                .Values_SI(1, Index) = .UnitXFactor * Double.Parse(Line)

                ' A negative pressure is stored as its absolute value, and one warning is shown
                ' after the file is closed.
                If .Values_SI(1, Index) < 0 Then
                    _Flag_Negative_Value = True
                    .Values_SI(1, Index) = -1 * .Values_SI(1, Index)
                End If

                .Values_SI(2, Index) = .UnitYFactor * Double.Parse(FileDelta)
            End While
        End With


        FileClose(1)

        If _Flag_Negative_Value Then
            MsgBox(" warning : negative pressure values  " & vbCrLf & " absolute value is taken")
        End If

        ' The row window spans all imported points; it is 1 to 0 when none were read.
        With VAR_DataPoints(2)
            .FirstRow = 1
            .LastRow = .NbPoints
        End With

        Navigation.Flag_Succes = True
        Exit Sub

' For error 32755 no message is shown and the file is not closed. Errors 53 and 13 get specific
' messages, and every other error gets a generic one.
Error_RoutineI:

        If Err.Number <> 32755 Then
            FileClose(1)

            Select Case Err.Number
                Case 53
                    MsgBox("cannot open: " & GEN_Info.FileAsciiShort)

                Case 13
                    MsgBox("non compatible format ")

                Case Else
                    MsgBox("problem with file " & GEN_Info.FileAsciiShort)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Picks the graph set from the displayed curve type, clamps the reticule radius, and converts
    ''' it to log10(CoefIFT/r) in display units. For example, if CoefIFT/r is 1000, X is 3, and the
    ''' value shown is 3/UnitXFactor minus UnitXshift. Indice is left pointing at the chosen set.
    ''' </summary>
    Public Sub PUR_Calcul_GraphData_Reticule_editPoints()
        Dim X As Double
        Dim Y As Double

        Dim value As Double
        Dim i As Integer

        Select Case Purcell.Display_CurveType
            Case "intrusion", ""
                Indice = 14
            Case "extrusion"
                Indice = 15
            Case "2nd intrusion"
                Indice = 16

        End Select

        ' The radius bounds come from PUR_Calcul_Graphdata_XY_Experimental. A radius below 1e-30
        ' falls back to rMin, and one above 1 falls back to rMax.
        If Navigation.Reticule_SI < 1.0E-30 Then
            Navigation.Reticule_SI = Purcell.Reticule_rMin
        End If


        If Navigation.Reticule_SI > 1 Then
            Navigation.Reticule_SI = Purcell.Reticule_rMax
        End If

        Y = Purcell.CoefIFT / Navigation.Reticule_SI
        X = Log(Y) / Log(10)
        Navigation.Reticule_Value = X / VAR_InfoGraph_XY(Indice).UnitXFactor - VAR_InfoGraph_XY(Indice).UnitXshift
        VAR_GraphData(Indice).Reticule_Value = Navigation.Reticule_Value

    End Sub
    ''' <summary>
    ''' Places the reticule on the current graph. The radius is clamped first to rMin/rMax and then
    ''' to the fixed values 1e-9 and 0.001, for the case where those bounds are themselves out of
    ''' range. Indice is restored before exit.
    ''' </summary>
    Public Sub PUR_Calcul_GraphData_Reticule_XY()

        Dim _Indice_int As Integer
        Dim Y As Double
        Dim X As Double
        Dim x_log As Double
        Dim Y_log As Double
        Dim x_adim As Double
        Dim value As Double
        Dim x_reticule As Double
        Dim i As Integer
        Dim Flag_Display As Boolean

        Dim _Indice_save As Integer

        If Indice = 0 Then
            Exit Sub
        End If

        _Indice_int = Indice

        X = Navigation.Reticule_SI
        If X < 1.0E-30 Then
            X = Purcell.Reticule_rMin
        End If


        If X > 1000 Then
            X = Purcell.Reticule_rMax
        End If

        If X < 1.0E-30 Then
            X = 1.0E-09
        End If


        If X > 1000 Then
            X = 0.001
        End If

        ' Y is the pressure CoefIFT/r, and x_log is its base-10 log.
        Y_log = Log(X) / Log(10)
        Y = Purcell.CoefIFT / X
        x_log = Log(Y) / Log(10)

        ' Set 1 is selected temporarily, so the normalisation and the analytical fit are evaluated
        ' on it.
        Indice = 1

        x_adim = GEN_Calcul_XAdim(x_log)
        ' A normalised position outside 0..1, or an analytical point that is not displayable,
        ' gives 0.
        If x_adim < 0 Or x_adim > 1 Then
            value = 0
        Else
            Calcul_Analytical(x_adim, value, Flag_Display)

            If Flag_Display = False Then
                value = 0
            End If
        End If

        ' Graphs 1 and 14–16 use log pressure, graph 2 uses linear pressure, and other graphs use
        ' the radius. For graph 11, x_reticule stays 0, so the displayed value is minus
        ' UnitXshift.
        Select Case _Indice_int

            Case 1, 14, 15, 16
                x_reticule = x_log

            Case 2
                x_reticule = Y

            Case 11
            Case Else
                x_reticule = X
        End Select

        Navigation.Reticule_Value = x_reticule / VAR_InfoGraph_XY(_Indice_int).UnitXFactor - VAR_InfoGraph_XY(_Indice_int).UnitXshift
        VAR_GraphData(_Indice_int).Reticule_Value = Navigation.Reticule_Value

        Indice = _Indice_int

    End Sub
    ''' <summary>
    ''' Rebuilds the edit-point series of the current graph from VAR_EditPoints, keeping only points
    ''' inside the log10 range of set 1, and clears its analytical series. It also sets the reticule
    ''' radius bounds. For example, with a range of 0..3 and CoefIFT 10, rMax is 10/1 = 10 and rMin
    ''' is 10/1000 = 0.01.
    ''' </summary>
    Public Sub PUR_Calcul_Graphdata_XY_Experimental()
        Dim i As Integer
        Dim J As Integer
        Dim _Indice As Integer
        Dim X As Double
        Dim X0 As Double
        Dim X1 As Double
        Dim X2 As Double
        Dim X3 As Double
        Dim Y As Double
        Dim X_min_log As Double
        Dim X_max_log As Double
        Dim x_min As Double
        Dim x_max As Double
        Dim Flag_Success As Boolean = True

        If Indice = 0 Then
            Exit Sub
        End If

        On Error GoTo Error_Routine

        _Indice = Indice

        X_min_log = VAR_InfoProperties(1).LowerX_Values_SI
        X_max_log = VAR_InfoProperties(1).LargerX_Values_SI

        x_min = 10 ^ X_min_log
        x_max = 10 ^ X_max_log

        X1 = Purcell.CoefIFT / x_min
        X2 = Purcell.CoefIFT / x_max

        X0 = Log(X1) / Log(10)
        X3 = Log(X2) / Log(10)
        Purcell.Reticule_rMax = X1
        Purcell.Reticule_rMin = X2

        ' A zero-width range exits after the radius bounds are already updated, but before any
        ' graph data is cleared.
        If X_max_log - X_min_log < 1.0E-30 Then
            Exit Sub
        End If

        With VAR_GraphData(_Indice)
            GEN_Efface_GraphData()

            J = VAR_EditPoints(_Indice).NbPoints

            ' With no edit points, the jump still clears the analytical series.
            If J = 0 Then
                GoTo End_Label
            End If

            .EditPoints_NbPoints = 0
            ReDim .EditPoints_Value(3, 1)

            For i = 1 To J

                X = VAR_EditPoints(_Indice).Values_SI(1, i)
                Y = VAR_EditPoints(_Indice).Values_SI(2, i)

                ' Graph 1 filters in log units, graph 2 on linear pressure, and graph 11 on the Y
                ' value. Other graphs keep every point.
                Select Case _Indice

                    Case 1
                        If X < X_min_log Or X > X_max_log Then Continue For
                    Case 2
                        If X < x_min Or X > x_max Then Continue For
                    Case 11
                        If Y < x_min Or Y > x_max Then Continue For
                End Select

                Flag_Success = False
                .EditPoints_NbPoints = .EditPoints_NbPoints + 1

                ReDim Preserve .EditPoints_Value(3, .EditPoints_NbPoints)
                ' Converts SI to display units by dividing by the axis factor and subtracting the
                ' axis shift.
                .EditPoints_Value(1, .EditPoints_NbPoints) = VAR_EditPoints(_Indice).Values_SI(1, i) / VAR_InfoGraph_XY(_Indice).UnitXFactor - VAR_InfoGraph_XY(_Indice).UnitXshift
                .EditPoints_Value(2, .EditPoints_NbPoints) = VAR_EditPoints(_Indice).Values_SI(2, i) / VAR_InfoGraph_XY(_Indice).UnitYFactor - VAR_InfoGraph_XY(_Indice).UnitYshift
                .EditPoints_Value(3, .EditPoints_NbPoints) = 1

            Next i
End_Label:
            .Analytical_NbPoints = 0
            ReDim .Analytical_Value(3, 1)
        End With

        Indice = _Indice
        Exit Sub

' On any error, the saved Indice is restored.
Error_Routine:
        Indice = _Indice

    End Sub
    ''' <summary>
    ''' Draws the analytical curve of set 14, 15 or 16 on the current graph as saturation against a
    ''' scaled value. Parameters that are missing are gathered into one message, and the graph is
    ''' then hidden. J_dim is sqrt(K/phi)/(IFT·cos theta), from the Hg permeability, porosity, IFT
    ''' and angle.
    ''' </summary>
    Public Sub PUR_Calcul_GraphData_XY_Leverett()
        Dim i As Integer
        Dim J As Integer
        Dim _Indice As Integer
        Dim Indice_Leverett As Integer
        Dim X0 As Double
        Dim X1 As Double
        Dim X As Double
        Dim Y As Double
        Dim Y0 As Double
        Dim Y1 As Double
        Dim Sw As Double
        Dim X_Dim As Double
        Dim X_min_log As Double
        Dim X_max_log As Double
        Dim x_min As Double
        Dim x_max As Double
        Dim Jfunction As Double
        Dim J_dim As Double
        Dim Flag_Success As Boolean
        Dim Index As Short
        Dim Error_Message() As String

        On Error GoTo Error_Routine

        If Indice = 0 Then
            Exit Sub
        End If

        _Indice = Indice

        With Purcell

            Index = 0
            If (.IFT_SI * Cos(.Theta_SI) = 0) Then
                Index = Index + 1
                ReDim Preserve Error_Message(Index)
                Error_Message(Index) = "Wettability angle and/or interfacial tension not well defined for mercury"
            End If

            If .Leverett_Perm_Pc_Hg_SI <= 0 Then
                Index = Index + 1
                ReDim Preserve Error_Message(Index)
                Error_Message(Index) = "Hg sample permeability not defined"
            End If

            If .Leverett_Porosity_Pc_Hg_SI <= 0 Then
                Index = Index + 1
                ReDim Preserve Error_Message(Index)
                Error_Message(Index) = "Hg sample porosity not defined"
            End If

            If (Index > 0) Then

                ' The messages are joined into element 1; element 0 is unused.
                For J = 2 To Index
                    Error_Message(1) = Error_Message(1) & vbCrLf & Error_Message(J)
                Next J
                MsgBox(Error_Message(1))
                GoTo Error_Routine

            End If

            J_dim = Sqrt(.Leverett_Perm_Pc_Hg_SI / .Leverett_Porosity_Pc_Hg_SI) / (.IFT_SI * Cos(.Theta_SI))
        End With


        ' Any other value leaves Indice_Leverett at 0.
        Select Case Purcell.Leverett_Display_CurveType
            Case "intrusion"
                Indice_Leverett = 14
            Case "extrusion"
                Indice_Leverett = 15
            Case "2nd intrusion"
                Indice_Leverett = 16
        End Select

        'amplitude de modelisation
        X0 = VAR_InfoProperties(Indice_Leverett).LowerX_Values_SI
        X1 = VAR_InfoProperties(Indice_Leverett).LargerX_Values_SI

        x_min = 10 ^ X0
        x_max = 10 ^ X1

        If X1 - X0 < 1.0E-30 Then
            MsgBox("error in end points calculation")
            GoTo Error_Routine
        End If


        With VAR_GraphData(_Indice)

            Indice = _Indice

            ' This is called while Indice is still the target graph, so that graph's data is what
            ' gets cleared.
            GEN_Efface_GraphData()
            J = VAR_DisplayGraph_XY(Indice).Analytical_NbPoints

            ' Without a configured point count, 99 samples are used.
            If J = 0 Then
                J = 99
            End If

            ReDim .Analytical_Value(3, 1)
            .Analytical_NbPoints = 0

            ' The set is switched so that GEN_Calcul_XAdim and Calcul_Analytical read the chosen
            ' analytical set.
            Indice = Indice_Leverett

            For i = 1 To J

                ' Samples are evenly spaced in log10. For example, X0=0, X1=3 and J=4 give X = 0,
                ' 1, 2, 3.
                X = X0 + (X1 - X0) * (i - 1) / (J - 1)
                Y = 10 ^ X

                X_Dim = GEN_Calcul_XAdim(X)

                ' Samples outside 0..1 or failing the fit are skipped, so fewer than J points may
                ' be stored.
                If X_Dim < 0 Or X_Dim > 1 Then
                    GoTo Continue_Leverett
                End If

                Call Calcul_Analytical(X_Dim, Jfunction, Flag_Success)

                If Flag_Success = False Then
                    GoTo Continue_Leverett
                End If

                .Analytical_NbPoints = .Analytical_NbPoints + 1
                ReDim Preserve .Analytical_Value(3, .Analytical_NbPoints)

                ' The fit value scales the span above Leverett_Sat_Pc_SI. For example, 0.5 with
                ' 0.2 gives Sw = 1 - 0.5×0.8 = 0.6.
                Sw = 1 - Jfunction * (1 - Purcell.Leverett_Sat_Pc_SI)

                ' A True comparison is -1 in VB, so Y0 is Sw on graph 29, 1-Sw on graph 30, and 0
                ' on any other graph.
                Y0 = -(_Indice = 29) * Sw - (_Indice = 30) * (1 - Sw)
                Y1 = -Y * J_dim

                ' Only the unit factors are applied here; no axis shift is subtracted.
                .Analytical_Value(1, .Analytical_NbPoints) = Y0 / VAR_InfoGraph_XY(_Indice).UnitXFactor
                .Analytical_Value(2, .Analytical_NbPoints) = Y1 / VAR_InfoGraph_XY(_Indice).UnitYFactor
                .Analytical_Value(3, .Analytical_NbPoints) = 1
Continue_Leverett:
            Next i

        End With

        Indice = _Indice
        Exit Sub

' Restores Indice and hides the target graph. Both the parameter check and the range check end
' here.
Error_Routine:
        Indice = _Indice
        VAR_DisplayGraph_XY(Indice).Visible = False

    End Sub

End Class
#Enable Warning BC42105, BC42106, BC42107, BC42353, BC42362
