' Gathers shared helpers: a routine that rebuilds the edit-point set of the curve selected by
' Indice from its corrected points, user-added points and boundary settings; a min/max scan along
' one dimension of a 2-D array; a numeric-text test; a formatter that turns an SI value into
' "title, value, unit" text; and an iterative solver for banded linear systems.
' Actualisation_EditPoints reads and writes module-level arrays indexed by Indice. When the
' corrected set is empty, it first calls GEN_DataPoints_to_EditPoints. Option Compare Text makes
' every string comparison here case-insensitive, so "Value" matches "value".
Option Compare Text
Option Explicit On

Imports System.Runtime.InteropServices

Partial Public Module GEN_Fonctions

    Private Const MAX_PATH As Short = 260

    ''' <summary>
    ''' ANSI kernel32 call that writes the full path of the given module into a caller-allocated
    ''' string of nSize characters and returns the number of characters copied.
    ''' </summary>
    Declare Function GetModuleFileName Lib "kernel32" Alias _
      "GetModuleFileNameA" (ByVal hModule As Integer, _
                ByVal lpFileName As String, _
                ByVal nSize As Integer) As Integer

    ''' <summary>
    ''' Fills the passed structure with the current system time in UTC.
    ''' </summary>
    Declare Sub GetSystemTime Lib "kernel32" (ByRef lpSystemTime As GEN_Definitions.SystemTime)
    ''' <summary>
    ''' Writes the temporary-folder path into a preallocated buffer and returns its length.
    ''' </summary>
    Private Declare Function GetTempPath Lib "kernel32" Alias "GetTempPathA" (ByVal nBufferLength As Integer, ByVal lpBuffer As String) As Integer
    ''' <summary>
    ''' Writes the path of the special folder identified by nFolder into lpszPath; the buffer must
    ''' hold at least MAX_PATH characters.
    ''' </summary>
    Private Declare Function SHGetFolderPath Lib "shell32.dll" Alias "SHGetFolderPathA" (ByVal hwndOwner As Integer, ByVal nFolder As Integer, ByVal hToken As Integer, ByVal dwReserved As Integer, ByVal lpszPath As String) As Integer

    ''' <summary>
    ''' Row 1 of Values_SI holds X, row 2 holds Y, and row 3 holds a tag. For kept corrected points
    ''' the tag is the source index. For added points it is the corrected count plus the added
    ''' index. Boundary points get FirstPoint_Nb or LastPoint_Nb shifted by a quarter, a half or
    ''' three quarters.
    ''' </summary>
    Sub Actualisation_EditPoints()

        Dim Lo_I As Integer
        Dim Lo_Nb_Points_EP As Integer
        Dim Actif As Boolean
        Dim Exist_First_LastPoint(1) As Boolean
        Dim Lo_Nb_Added As Integer
        Dim i As Integer
        Dim Lo_X_Min As Double
        Dim Lo_X_Max As Double
        Dim LowerY As Double
        Dim LargerY As Double
        Dim LowerX As Double
        Dim LargerX As Double

        On Error GoTo Error_Handling

        If Indice = 0 Then
            MsgBox("don't set indice 0")
            Exit Sub
        End If

        ' Without raw data, the previous edit points are left untouched.
        If VAR_DataPoints(Indice).NbPoints = 0 Then Exit Sub

        If VAR_EditPoints_Cor(Indice).NbPoints = 0 Then GEN_DataPoints_to_EditPoints()

        With VAR_EditPoints(Indice)

            .Validated = False

            ' Out-of-range bounds are reset. With 20 corrected points, a FirstPoint_Nb of 0
            ' becomes 1 and a LastPoint_Nb of 25 becomes 20.
            If .FirstPoint_Nb < 1 Or .FirstPoint_Nb > VAR_EditPoints_Cor(Indice).NbPoints Then .FirstPoint_Nb = 1

            If .LastPoint_Nb < 1 Or .LastPoint_Nb > VAR_EditPoints_Cor(Indice).NbPoints Then .LastPoint_Nb = VAR_EditPoints_Cor(Indice).NbPoints

            ' A "value" type means the user fixed the bound. Otherwise the X bound is taken from
            ' the corrected point at FirstPoint_Nb (or LastPoint_Nb below).
            If .LowerX_Type = "value" Then
                LowerX = .LowerX_Values_SI
            Else
                .LowerX_Values_SI = VAR_EditPoints_Cor(Indice).Values_SI(1, .FirstPoint_Nb)
            End If
            If .LargerX_Type = "value" Then
                LargerX = .LargerX_Values_SI
            Else
                .LargerX_Values_SI = VAR_EditPoints_Cor(Indice).Values_SI(1, .LastPoint_Nb)
            End If
            If .LowerY_Type = "value" Then LowerY = .LowerY_Values_SI
            If .LargerY_Type = "value" Then LargerY = .LargerY_Values_SI

            ' This inclusive X window filters the corrected points; the added points use an
            ' exclusive lower limit.
            Lo_X_Min = .LowerX_Values_SI
            Lo_X_Max = .LargerX_Values_SI

            'note : FirstPoint and LastPoint are not modified
            .NbPoints = 0
            ReDim .Values_SI(3, 1) ' point de depart, dans le cas non interpole

            'first and last point
            If .LowerX_Type & "-" & .LowerY_Type = "value-value" Then
                .NbPoints += 1
                ReDim Preserve .Values_SI(3, .NbPoints)
                .Values_SI(1, .NbPoints) = LowerX
                .Values_SI(2, .NbPoints) = LowerY
                .Values_SI(3, .NbPoints) = .FirstPoint_Nb - 0.25
            End If
            ' True when that boundary is not fully fixed, which lets a corrected point tagged -0.5
            ' be kept if it sits exactly at that boundary index.
            Exist_First_LastPoint(0) = (.LowerX_Type & "-" & .LowerY_Type <> "value-value")
            Exist_First_LastPoint(1) = (.LargerX_Type & "-" & .LargerY_Type <> "value-value")

            'array in new nth array and without last point to avoid doubles
            Dim Arr_New(,) As Double
            ' Sized for the worst case in which every corrected point is kept; it is trimmed once
            ' the real count is known.
            ReDim Arr_New(3, VAR_EditPoints_Cor(Indice).NbPoints)
            .NbPoints = 0
            For Lo_I = 1 To VAR_EditPoints_Cor(Indice).NbPoints
                ' Points tagged -0.5 skip the X window and are kept only at a boundary index whose
                ' flag is set.
                If VAR_EditPoints_Cor(Indice).Values_SI(3, Lo_I) = -0.5 Then
                    If (Lo_I = .FirstPoint_Nb And Exist_First_LastPoint(0)) Or (Lo_I = .LastPoint_Nb And Exist_First_LastPoint(1)) Then
                        Actif = True
                    Else
                        Actif = False 'si un tableau d'origine a des Doubles
                    End If
                Else
                    If VAR_EditPoints_Cor(Indice).Values_SI(1, Lo_I) < Lo_X_Min Or VAR_EditPoints_Cor(Indice).Values_SI(1, Lo_I) > Lo_X_Max Then
                        Actif = False
                    Else
                        ' Points inside the window are kept only when their tag is above -0.5.
                        Actif = (VAR_EditPoints_Cor(Indice).Values_SI(3, Lo_I) > -0.5)
                    End If
                End If

                If Actif = True Then
                    .NbPoints += 1
                    Arr_New(1, .NbPoints) = VAR_EditPoints_Cor(Indice).Values_SI(1, Lo_I)
                    Arr_New(2, .NbPoints) = VAR_EditPoints_Cor(Indice).Values_SI(2, Lo_I)
                    ' Storing the source index lets each edit point be traced back to its
                    ' corrected point.
                    Arr_New(3, .NbPoints) = Lo_I
                End If

            Next Lo_I

            If .NbPoints > 0 Then
                ReDim .Values_SI(3, .NbPoints)
                ' Array.Copy copies a 2-D array as one flat run. Both arrays must therefore share
                ' the shape (3, NbPoints), or the points would land in the wrong cells.
                ReDim Preserve Arr_New(3, .NbPoints)
                Array.Copy(Arr_New, .Values_SI, Arr_New.Length)
            End If

            'adding points into arrayEP
            '***************************
            Lo_Nb_Added = VAR_DataPoints_Added(Indice).NbPoints
            If Lo_Nb_Added > 0 Then
                For i = 1 To Lo_Nb_Added
                    ' Added points qualify when Min < X <= Max and their tag is non-negative. With
                    ' 20 corrected points, added point 3 is tagged 23, so it cannot clash with a
                    ' corrected index.
                    If VAR_DataPoints_Added(Indice).Values_SI(1, i) > Lo_X_Min And
                     VAR_DataPoints_Added(Indice).Values_SI(1, i) <= Lo_X_Max And
                     VAR_DataPoints_Added(Indice).Values_SI(3, i) >= 0 Then
                        .NbPoints += 1
                        ReDim Preserve .Values_SI(3, .NbPoints)
                        .Values_SI(1, .NbPoints) = VAR_DataPoints_Added(Indice).Values_SI(1, i)
                        .Values_SI(2, .NbPoints) = VAR_DataPoints_Added(Indice).Values_SI(2, i)
                        .Values_SI(3, .NbPoints) = CDbl(VAR_EditPoints_Cor(Indice).NbPoints) + i
                    End If
                Next i

                ' Div_Remove_Doubles_TwoDim returns the remaining count in Lo_Nb_Points_EP. A zero
                ' count exits before the boundary handling and before the VAR_InfoProperties
                ' update.
                Div_Remove_Doubles_TwoDim(.Values_SI, 3, .NbPoints, Lo_Nb_Points_EP)

                If Lo_Nb_Points_EP > 0 Then
                    .NbPoints = Lo_Nb_Points_EP
                    ReDim Preserve .Values_SI(3, .NbPoints)
                Else
                    Return
                End If
            End If

            'first point management
            Select Case .LowerX_Type & "-" & .LowerY_Type
                Case "calculated-calculated", "-"
                    .Values_SI(3, 1) = .FirstPoint_Nb + 0.25
                Case "value-value"
                    ' If the first kept X lies above LowerX, every row shifts one slot to the
                    ' right to make room for the fixed point. Otherwise slot 1 is overwritten.
                    If .Values_SI(1, 1) > LowerX Then
                        .NbPoints += 1
                        ReDim Preserve .Values_SI(3, .NbPoints)
                        For i = .NbPoints To 2 Step -1
                            .Values_SI(1, i) = .Values_SI(1, i - 1)
                            .Values_SI(2, i) = .Values_SI(2, i - 1)
                            .Values_SI(3, i) = .Values_SI(3, i - 1)
                        Next i
                    End If
                    .Values_SI(1, 1) = LowerX
                    .Values_SI(2, 1) = LowerY
                    .Values_SI(3, 1) = .FirstPoint_Nb - 0.25
                ' Only X is forced here; the existing first point keeps its Y.
                Case "value-calculated"
                    .Values_SI(1, 1) = LowerX
                    .Values_SI(3, 1) = .FirstPoint_Nb - 0.5
                Case "calculated-value"
                    .Values_SI(2, 1) = LowerY
                    .Values_SI(3, 1) = .FirstPoint_Nb - 0.75

            End Select

            'derniers point
            Select Case .LargerX_Type & "-" & .LargerY_Type
                Case "calculated-calculated", "-"
                    .Values_SI(3, .NbPoints) = .LastPoint_Nb - 0.25
                Case "value-value"
                    ' The fixed point is appended when the last kept X falls short of LargerX;
                    ' otherwise the last point is overwritten.
                    If .Values_SI(1, .NbPoints) < LargerX Then
                        .NbPoints += 1
                        ReDim Preserve .Values_SI(3, .NbPoints)
                    End If
                    .Values_SI(1, .NbPoints) = LargerX
                    .Values_SI(2, .NbPoints) = LargerY
                    .Values_SI(3, .NbPoints) = .LastPoint_Nb + 0.25
                Case "value-calculated"
                    .Values_SI(1, .NbPoints) = LargerX
                    .Values_SI(3, .NbPoints) = .LastPoint_Nb + 0.5
                Case "calculated-value"
                    .Values_SI(2, .NbPoints) = LargerY
                    .Values_SI(3, .NbPoints) = .LastPoint_Nb + 0.75

            End Select

            ' The bounds are rewritten from the final array, so they describe what was actually
            ' kept rather than what was requested.
            .LowerX_Values_SI = .Values_SI(1, 1)
            .LowerY_Values_SI = .Values_SI(2, 1)
            .LargerX_Values_SI = .Values_SI(1, .NbPoints)
            .LargerY_Values_SI = .Values_SI(2, .NbPoints)

        End With

        'mj du 01/03/2021
        Dim cond As Boolean = (Indice = 1 Or Indice = 2 Or Indice = 3)
        ' Covers indices 202 to 211. Together with 1 to 3, these skip the info-property update
        ' while a project is opening.
        Dim cond2 = (Indice > 201 And Indice < 212)
        If (cond Or cond2) And Navigation.Flag_OpeningProject Then Exit Sub

        'mj du 06/02/2020
        VAR_InfoProperties(Indice).LowerX_Values_SI = VAR_EditPoints(Indice).LowerX_Values_SI
        VAR_InfoProperties(Indice).LargerX_Values_SI = VAR_EditPoints(Indice).LargerX_Values_SI
        Exit Sub
' Any runtime error lands here. VAR_EditPoints may then be partly rebuilt, with Validated already
' False. The message is suppressed when Navigation.Moteur is True.
Error_Handling:
        If Navigation.Moteur = False Then MsgBox("error: missing or non numeric data")
    End Sub

    ''' <summary>
    ''' Scans the line of a 2-D array that runs along dimension onDim at the fixed index loIndex.
    ''' Min and Max are left unchanged when that line has fewer than two elements or when onDim is
    ''' not 1 or 2.
    ''' </summary>
    Public Sub Array_MxN_MinMax( _
      ByRef onDim As Short, _
      ByRef loIndex As Short, _
      ByRef Arr(,) As Double, _
      ByRef Min As Double, ByRef Max As Double)

        'Aim: sort the minimum and maximum values of the array following onDim & loIndex

        Dim loDimVal As Short
        Dim arrIndex(1) As Integer
        Dim NumDim As Integer
        Dim i1 As Short
        Dim i2 As Short
        Dim X As Double

        On Error GoTo Error_Manag

        arrIndex(0) = LBound(Arr, onDim)
        arrIndex(1) = UBound(Arr, onDim)
        NumDim = UBound(Arr, onDim) - LBound(Arr, onDim) + 1
        If NumDim <= 1 Then Exit Sub

        Select Case onDim
            Case 1
            Case 2
            Case Else 'dimensions > 2
                Exit Sub
        End Select

        'asigna
        loDimVal = arrIndex(0)
        ' A True comparison converts to -1 here, so each negated comparison acts as a 0/1
        ' selector. For onDim = 2 and loIndex = 3, i2 is 3 and i1 runs over dimension 2, so the
        ' scan reads Arr(3, j).
        i2 = (-(onDim = 1)) * loDimVal - (onDim = 2) * loIndex
        i1 = (-(onDim = 2)) * loDimVal - (onDim = 1) * loIndex
        Min = Arr(i2, i1)
        Max = Arr(i2, i1)
        For loDimVal = arrIndex(0) + 1 To arrIndex(1)
            i2 = (-(onDim = 1)) * loDimVal - (onDim = 2) * loIndex
            i1 = (-(onDim = 2)) * loDimVal - (onDim = 1) * loIndex
            X = Arr(i2, i1)
            ' The ElseIf is enough because Min and Max both start at the first element, so a new
            ' minimum can never also be a new maximum.
            If X < Min Then
                Min = Arr(i2, i1)
            ElseIf X > Max Then
                Max = Arr(i2, i1)
            End If
        Next

' Errors such as a loIndex out of range end silently, leaving Min and Max as far as the scan had
' got.
Error_Manag:

        Exit Sub

    End Sub

    ''' <summary>
    ''' Accepts text that is numeric in the current culture or parses as a Double in the invariant
    ''' culture. For example, "1.5" is accepted on a system that uses a decimal comma.
    ''' </summary>
    Function loIsNumeric(ByRef expression As String) As Boolean
        Dim nr As Double
        Dim NoDoubles As String = "abcdfghijklmnopqrstuvwxyz"

        If expression = "" Or expression = Nothing Then Return False

        If IsNumeric(expression) Then
            Return True
        Else
            ' A leading letter other than e is rejected before parsing. The list leaves out e, so
            ' such text still reaches Double.Parse.
            If InStr(NoDoubles, expression(0), CompareMethod.Text) > 0 Then
                Return False
            End If
            Try
                nr = Double.Parse(expression, System.Globalization.CultureInfo.InvariantCulture)
                ' IsNumeric on a Double is always True, so any successful parse returns True.
                If IsNumeric(nr) Then
                    Return True
                End If
            Catch ex As FormatException
            End Try
            Return False
        End If

    End Function

    ''' <summary>
    ''' Converts Value_SI to the display unit by dividing by the factor for its unit type. If
    ''' Factor_Unit returned 0.001, then with separator ";", Title "L", unit "u", format "0" and
    ''' value 0.25, the result is "L;250;u".
    ''' </summary>
    Function Balise_Title_Val_Unit _
      (ByRef separator As String, _
       ByRef Title As String, ByRef unit As String, _
       ByRef loFormat As String, ByRef Value_SI As Double) As String

        Dim Factor As Double
        Dim UnitTyp As String

        On Error GoTo Error_Management

        UnitTyp = GEN_Units.Get_UnitType(unit, 0)
        Factor = GEN_Units.Factor_Unit(UnitTyp, unit)
        ' A zero or tiny factor falls back to 1, so the value is shown unconverted instead of
        ' causing a division by zero.
        If Factor < 1.0E-30 Then Factor = 1

        Return Title & separator & _
                    Format(Value_SI / Factor, loFormat) & separator & unit

' Any error yields an empty string.
Error_Management:

        Return ("")

    End Function

    ''' <summary>
    ''' Iterative residual-minimising solver. Row i of Mat_A is stored in band form: column M+1+k
    ''' holds the coefficient that multiplies X(i+k). The limits N_Inf_o and j keep i+k between 1
    ''' and n. Vec_X is updated in place from the caller's starting guess. Flag_Conv becomes True
    ''' only when k exceeds itemax, and it stays False when the residual drops below Tol.
    ''' </summary>
    Sub ConjugateResidual(ByRef Vec_X() As Double, _
                          ByRef Vec_b() As Double, _
                          ByRef Mat_A(,) As Double, _
                          ByRef Tol As Double, _
                          ByRef n As Integer, _
                          ByRef M As Integer, _
                          ByRef itemax As Integer, _
                          ByRef Flag_Conv As Boolean)

        '=============================================================================
        '     solveur lineaire - gradient conjugue optimal
        '     cas de matrice tridiagonale ou pentadiagonale
        '
        'Principales variables
        '---------------------
        'Vec_X() = vecteur approx sol ; (I)
        '                               (0 sur sortie)
        '
        'Vec_b() = Second membre du systeme lineaire  A.x = b; (I)
        '
        'Mat_A(n,m) = matrice des coefficients du systeme lineaire A.x = b; (I)
        '             le 0 est alors egal a (M+1)
        '
        'Tol = tolerance a priori;(I)
        '
        'n = dimension du systeme lineaire (n,n);(I)
        'k = numero de diagonale matrice Mat_A; k = -1: bidiago inferieure
        '                                       k =  0: diagonale
        '                                       k = +1: bidiago superieure
        '                     avec M=0: tridiagonale, M=1 pentadiagonale; (I)
        'itemax = nombre maximum d'iterations; (I)
        '
        'Flag_Conv = logique de test de convergence; (O)
        '=============================================================================

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim L As Integer
        Dim N_Inf_o As Integer

        Dim Alp_O As Double
        Dim Norme_Res As Double

        ' Column 0 first holds A·X for the initial residual; arrays are indexed from 1 to n.
        Dim U_O(n, 0) As Double
        Dim Vec_Res() As Double
        Dim V_O(n, 0) As Double

        Dim Supp_Res2() As Double
        Dim Supp_Beta() As Double

        ReDim Vec_Res(n)
        ReDim Preserve Supp_Res2(0)

        ' Starting at 1 forces at least one iteration unless Tol is 1 or more.
        Norme_Res = 1.0#

        '-Calcul du residu Vec_Res et de sa norme

        For i = 1 To n

            If (i = 1) Then
                N_Inf_o = 0
                j = M
            ElseIf (i > 1 And i <= M) Then
                N_Inf_o = -i + 1
                j = M
            ElseIf (i >= M + 1 And i <= (n - M)) Then
                N_Inf_o = -M
                j = M
            ElseIf (i > (n - M) And i <= (n - 1)) Then
                N_Inf_o = -M
                j = n - i
            ElseIf (i = n) Then
                N_Inf_o = -M
                j = 0
            End If

            For k = N_Inf_o To j
                U_O(i, 0) = U_O(i, 0) + Mat_A(i, M + 1 + k) * Vec_X(i + k)
            Next k

            Vec_Res(i) = Vec_b(i) - U_O(i, 0)

            'initialisation du vecteur Vec_Res dans V_O
            V_O(i, 0) = Vec_Res(i)

        Next i

        k = 0
        Flag_Conv = False

        'Debut des iterations

        While (Norme_Res > Tol)

            ' Only the last dimension is grown. Every direction and product is kept, so memory
            ' grows with each iteration.
            ReDim Preserve Supp_Res2(k)
            ReDim Preserve Supp_Beta(k)
            ReDim Preserve U_O(n, k)

            If (k > itemax) Then
                Flag_Conv = True
                Exit Sub
            End If

            'Initialisations
            '---------------
            Alp_O = 0.0#

            'Calcul de alpha
            '---------------

            For i = 1 To n

                ' The reset is needed at k = 0 because column 0 still holds A·X from the residual
                ' computation.
                U_O(i, k) = 0.0#

                If (i = 1) Then
                    N_Inf_o = 0
                    j = M
                ElseIf (i > 1 And i <= M) Then
                    N_Inf_o = -i + 1
                    j = M
                ElseIf (i >= M + 1 And i <= (n - M)) Then
                    N_Inf_o = -M
                    j = M
                ElseIf (i > (n - M) And i <= (n - 1)) Then
                    N_Inf_o = -M
                    j = n - i
                ElseIf (i = n) Then
                    N_Inf_o = -M
                    j = 0
                End If

                For L = N_Inf_o To j
                    U_O(i, k) = U_O(i, k) + Mat_A(i, M + 1 + L) * V_O(i + L, k)
                Next L

                Supp_Res2(k) = Supp_Res2(k) + U_O(i, k) * U_O(i, k)
                Alp_O = Alp_O + Vec_Res(i) * U_O(i, k)

            Next i

            ' Alpha is (r · A·v) divided by (A·v · A·v), the step that minimises the new residual
            ' along v.
            Alp_O = Alp_O / Supp_Res2(k) ' Alpha_k

            'Calcul des termes Vec_X et Vec_Res de l'iteration suivante
            '----------------------------------------------------------

            For i = 1 To n
                Vec_Res(i) = Vec_Res(i) - Alp_O * U_O(i, k)
                Vec_X(i) = Vec_X(i) + Alp_O * V_O(i, k)
            Next i

            'Calcul de beta  pour l'iteration suivante
            '-----------------------------------------
            For i = 1 To n
                Supp_Beta(k) = Supp_Beta(k) + (Vec_Res(i) * U_O(i, k)) / Supp_Res2(k)
            Next i

            'Preparation iteration suivante
            '------------------------------
            ReDim Preserve V_O(n, k + 1)
            Norme_Res = 0.0#

            For i = 1 To n
                ' The new direction is the residual minus each stored direction weighted by its
                ' beta.
                V_O(i, k + 1) = Vec_Res(i)
                For j = 0 To k
                    V_O(i, k + 1) = V_O(i, k + 1) - Supp_Beta(j) * V_O(i, j)
                Next j
                ' The norm is the mean squared residual, without a square root. For n = 4 and
                ' residuals (0.1, 0, 0, 0), it is 0.0025.
                Norme_Res = Norme_Res + Math.Abs(Vec_Res(i) ^ 2) / n
            Next i

            k = k + 1

        End While

        '----------------------
        'Fin des iterations
        '-----------------------

    End Sub

    ''' <summary>
    ''' Number of points of an analytical curve whose graph sets none: the default graph's.
    ''' </summary>
    Public Function GEN_Calcul_NbPoints_Analytical() As Integer
        GEN_Calcul_NbPoints_Analytical = GEN_DisplayGraph_Default.Analytical_NbPoints
    End Function

    ''' <summary>
    ''' Shows a trapped error: where it happened, its number and description.
    ''' </summary>
    Public Sub ErrorMsg(ByVal Txt As String, ByVal loErr As ErrObject)
        MsgBox("error: " & Txt & vbCrLf & loErr.Number & " : " & loErr.Description)
    End Sub

End Module
