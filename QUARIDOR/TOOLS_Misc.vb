Option Compare Text

''' <summary>
''' Settings of the two tools: Lissage (curve fitting, LISS) and Map (grey-level maps of ASCII
''' grids, MAP), their defaults and their reset.
''' </summary>
Module TOOLS_Misc

    Public Lissage As Lissage_Def
    Public Map As Map_Def

    Structure Lissage_Def
        'Reticle window, copied from Xmin_SI/Xmax_SI by LISS_Calcul_XMinMax
        Dim Reticule_XMin As Double
        Dim Reticule_XMax As Double
        Dim Xmin_SI As Double
        Dim Xmin_F As String
        Dim Xmax_SI As Double
        Dim Xmax_F As String
        Dim Xauto As Boolean 'X range from the data
        Dim Deriv_n As Integer 'order of the n-th derivative (graph 3)
        Dim Int_Num As Boolean 'numerical integral (graph 8)
        'Moments inside the reticle
        Dim OptionVariance As String 'none, Dirac or Heaviside
        Dim Variance_NbPoints As Integer
        Dim Moment0 As Double
        Dim Moment0_F As String
        Dim Average As Double
        Dim Average_F As String
        Dim variance As Double
        Dim Variance_F As String
    End Structure

    Structure Map_Def
        Dim File_Input As String 'first part of the input file names
        Dim File_Output As String 'jpeg file
        Dim First_File_Nb As Integer
        Dim Nb_File As Integer
        Dim Increment As Double
        Dim Nb_TextLines As Integer 'header lines of each file
        Dim Nb_Col As Integer
        Dim Nb_Row As Integer
        Dim Nb_Total As Integer
        Dim LogScale As Boolean
        Dim Ref_Zero As Boolean
        Dim Value() As Double '1 to Nb_Total, row after row
    End Structure

    Public Sub ValeursParDefault_LISS()
        Dim Names() As String = {"", "Y ( X ) ", "exp(-X) dY/dX", "n derivative", "dY/dLnX", "dLnY/dX", "dLnY/dLnX", "Y+dY/dX", "Integral"}
        Dim i As Integer

        With Lissage
            .Reticule_XMin = 0 : .Reticule_XMax = 0
            .Xmin_SI = 0 : .Xmin_F = "0.000"
            .Xmax_SI = 0 : .Xmax_F = "0.000"
            .Xauto = True
            .Deriv_n = 1
            .Int_Num = False
            .OptionVariance = "none"
            .Variance_NbPoints = 100
            .Moment0 = 0 : .Moment0_F = "0.000"
            .Average = 0 : .Average_F = "0.000"
            .variance = 0 : .Variance_F = "0.000"
        End With

        For i = 1 To Math.Min(8, GEN_IndexMax)
            VAR_InfoGraph_XY(i).Title = Names(i)
            VAR_InfoGraph_XY(i).UnitXFactor = 1 : VAR_InfoGraph_XY(i).UnitYFactor = 1
            VAR_InfoGraph_EditPoints(i).Title = Names(i)
            VAR_InfoGraph_EditPoints(i).UnitXFactor = 1 : VAR_InfoGraph_EditPoints(i).UnitYFactor = 1
            VAR_InfoProperties(i).Name = Names(i)
        Next
        VAR_InfoProperties(1).Analytical_Type = "linear"

    End Sub

    Public Sub ValeursParDefault_MAP()
        With Map
            .File_Input = ""
            .File_Output = ""
            .First_File_Nb = 1
            .Nb_File = 1
            .Increment = 1
            .Nb_TextLines = 0
            .Nb_Col = 1
            .Nb_Row = 1
            .Nb_Total = 1
            .LogScale = False
            .Ref_Zero = False
            ReDim .Value(1)
        End With
    End Sub

    Public Sub TOOLS_CleanUp()
        Lissage = Nothing
        Map = Nothing
    End Sub

    ' The routines change drive before their native calls; a path with no drive letter (Mono) has no
    ' drive to change to, and VB's ChDrive refuses it.
    Sub ChDrive(ByVal Drive As String)
        If Drive Like "[A-Za-z]:*" Then FileSystem.ChDrive(Drive)
    End Sub

End Module
