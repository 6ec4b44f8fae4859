''' <summary>
''' Reads a saved spline-fit setup back into a GEN_Definitions.SplinesFit structure, with every
''' value stored under a key made of a prefix, a dot and the field name. GENOpen_SplinesFit first
''' hands the prefix to GetFile_Balise and goes on only if GEN_Defaut.Navigation.SuccesGetData is
''' True. It then fills the scalar settings one by one through GetData_Balise. Last come the two
''' arrays: each count is read first, then used to size the array and bound the loop that reads its
''' elements. The module-level string a holds the current key and is rebuilt before every read.
''' </summary>
Module GEN_OpenSave
    Private balise As String
    ''' <summary>
    ''' Scratch key shared by every read in this module, overwritten before each GetData_Balise
    ''' call, so its value after a call is only the last key used.
    ''' </summary>
    Private a As String
    ''' <summary>
    ''' Both arguments are ByRef; values land directly in the caller's SplinesFit, so any fields
    ''' read before a failure stay changed.
    ''' </summary>
    Public Sub GENOpen_SplinesFit(ByRef SplinesFit As GEN_Definitions.SplinesFit, ByRef balise As String)
        Dim i As Integer
        ' Must run before any GetData_Balise call, because its outcome is checked right after
        ' through GEN_Defaut.Navigation.SuccesGetData.
        GetFile_Balise(balise)
        ' On False the method returns before touching SplinesFit, so the caller keeps whatever the
        ' structure held.
        If (GEN_Defaut.Navigation.SuccesGetData = False) Then Exit Sub
        ' With balise = "Fit1" the key built here is "Fit1.LogScale". Every read in this method
        ' passes Nothing as the third argument.
        a = balise & ".LogScale" : GetData_Balise(a, SplinesFit.LogScale, Nothing)
        a = balise & ".LogScale_reverse" : GetData_Balise(a, SplinesFit.Logscale_Reverse, Nothing)
        a = balise & ".Base" : GetData_Balise(a, SplinesFit.Base, Nothing)
        a = balise & ".Degree" : GetData_Balise(a, SplinesFit.Degree, Nothing)
        a = balise & ".NbNoeudsVisibles" : GetData_Balise(a, SplinesFit.NbNoeudsVisibles, Nothing)
        a = balise & ".TypeContrainte" : GetData_Balise(a, SplinesFit.TypeContrainte, Nothing)
        a = balise & ".Level_Contraintes" : GetData_Balise(a, SplinesFit.Level_Contraintes, Nothing)
        a = balise & ".TypeContrainte" : GetData_Balise(a, SplinesFit.TypeContrainte, Nothing)
        a = balise & ".Check_Curvature" : GetData_Balise(a, SplinesFit.Check_Curvature, Nothing)
        a = balise & ".TypeSlope" : GetData_Balise(a, SplinesFit.TypeSlope, Nothing)
        a = balise & ".TypeCurvature" : GetData_Balise(a, SplinesFit.TypeCurvature, Nothing)
        a = balise & ".TypeFirstPoint" : GetData_Balise(a, SplinesFit.TypeFirstPoint, Nothing)
        a = balise & ".TypeLastPoint" : GetData_Balise(a, SplinesFit.TypeLastPoint, Nothing)
        a = balise & ".MinMax_X_Given" : GetData_Balise(a, SplinesFit.MinMax_X_Given, Nothing)
        a = balise & ".MinMax_Y_Given" : GetData_Balise(a, SplinesFit.MinMax_Y_Given, Nothing)
        a = balise & ".MinMax_X_Given_F" : GetData_Balise(a, SplinesFit.MinMax_X_Given_F, Nothing)
        a = balise & ".MinMax_Y_Given_F" : GetData_Balise(a, SplinesFit.MinMax_Y_Given_F, Nothing)
        a = balise & ".Check_FirstPoint_Value" : GetData_Balise(a, SplinesFit.Check_FirstPoint_Value, Nothing)
        a = balise & ".FirstPoint_Value_Given" : GetData_Balise(a, SplinesFit.FirstPoint_Value_Given, Nothing)
        a = balise & ".FirstPoint_Value_Given_F" : GetData_Balise(a, SplinesFit.FirstPoint_Value_Given_F, Nothing)
        a = balise & ".Check_FirstPoint_Deriv" : GetData_Balise(a, SplinesFit.Check_FirstPoint_Deriv, Nothing)
        a = balise & ".FirstPoint_Deriv_Given" : GetData_Balise(a, SplinesFit.FirstPoint_Deriv_Given, Nothing)
        a = balise & ".FirstPoint_Deriv_Range_Given" : GetData_Balise(a, SplinesFit.FirstPoint_Deriv_Range_Given, Nothing)
        a = balise & ".FirstPoint_Deriv_Given_F" : GetData_Balise(a, SplinesFit.FirstPoint_Deriv_Given_F, Nothing)
        a = balise & ".FirstPoint_Deriv_Range_Given_F" : GetData_Balise(a, SplinesFit.FirstPoint_Deriv_Range_Given_F, Nothing)
        a = balise & ".Check_LastPoint_Value" : GetData_Balise(a, SplinesFit.Check_LastPoint_Value, Nothing)
        a = balise & ".LastPoint_Value_Given" : GetData_Balise(a, SplinesFit.LastPoint_Value_Given, Nothing)
        a = balise & ".LastPoint_Value_Given_F" : GetData_Balise(a, SplinesFit.LastPoint_Value_Given_F, Nothing)
        a = balise & ".Check_LastPoint_Deriv" : GetData_Balise(a, SplinesFit.Check_LastPoint_Deriv, Nothing)
        a = balise & ".LastPoint_Deriv_Given" : GetData_Balise(a, SplinesFit.LastPoint_Deriv_Given, Nothing)
        a = balise & ".LastPoint_Deriv_Range_Given" : GetData_Balise(a, SplinesFit.LastPoint_Deriv_Range_Given, Nothing)
        a = balise & ".LastPoint_Deriv_Given_F" : GetData_Balise(a, SplinesFit.LastPoint_Deriv_Given_F, Nothing)
        a = balise & ".LastPoint_Deriv_Range_Given_F" : GetData_Balise(a, SplinesFit.LastPoint_Deriv_Range_Given_F, Nothing)
        a = balise & ".TableFormat_Knots_F" : GetData_Balise(a, SplinesFit.TableFormat_Knots_F, Nothing)
        a = balise & ".TableFormat_Coeff_F" : GetData_Balise(a, SplinesFit.TableFormat_Coeff_F, Nothing)
        a = balise & ".FirstX_Values_SI" : GetData_Balise(a, SplinesFit.FirstX_Values_SI, Nothing)
        a = balise & ".LastX_Values_SI" : GetData_Balise(a, SplinesFit.LastX_Values_SI, Nothing)
        a = balise & ".kOrder" : GetData_Balise(a, SplinesFit.Korder, Nothing)

        i = 1
        ' The count has to be read before the knot array, because it both sizes the ReDim and
        ' bounds the loop below.
        a = balise & ".NbNoeuds" : GetData_Balise(a, SplinesFit.NbNoeuds, Nothing)
        ' ReDim gives indices 0 to NbNoeuds, and reading starts at i = 1. With NbNoeuds = 5 the
        ' knots land in XNoeuds(1) to XNoeuds(5) and element 0 stays unused. Each knot is read
        ' under its own key, as it is saved. A zero count leaves the old array as it was.
        If Not SplinesFit.NbNoeuds = 0 Then ReDim SplinesFit.XNoeuds(SplinesFit.NbNoeuds)
        ' Keys take the form "Fit1.XNoeuds(3)", with the index written by CStr. When NbNoeuds is 0
        ' the loop body never runs.
        For i = 1 To SplinesFit.NbNoeuds : a = balise & ".XNoeuds(" & CStr(i) & ")" : GetData_Balise(a, SplinesFit.XNoeuds(i), Nothing) : Next i
        i = 1
        ' Same two-step scheme as the knots: read the count first, then resize, then read each
        ' element under its own indexed key.
        a = balise & ".NbCoef" : GetData_Balise(a, SplinesFit.NbCoef, Nothing)
        ' ReDim without Preserve replaces the whole array. With NbCoef = 4 the new array has
        ' indices 0 to 4, and elements 1 to 4 are then filled below.
        If Not SplinesFit.NbCoef = 0 Then ReDim SplinesFit.Coef(SplinesFit.NbCoef)
        For i = 1 To SplinesFit.NbCoef : a = balise & ".Coef(" & CStr(i) & ")" : GetData_Balise(a, SplinesFit.Coef(i), Nothing) : Next i

    End Sub

End Module
