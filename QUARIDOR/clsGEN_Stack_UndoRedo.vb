' Keeps a bounded undo/redo history of clipboard-like values, each saved with an anchor cell, a
' tag and the end corner of the cell range it covers. Callers first set the pending values through
' the col, row, Tag and VarStack setters. They then call Write_Record to push a new entry or
' Replace_Record to overwrite the current one. They move the Istack cursor to undo or redo, and
' read the entry under the cursor through the getters. Option Compare Text makes the Select Case
' tests on TypeName case-insensitive, so "String", "Double" and "Double()" match the lower-case
' cases.
Option Compare Text
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Strings
Friend Class clsGEN_Stack_UndoRedo
    ' définition de la du stack
    Private Structure Objet_Stack
        Dim VarStack() As Object
        Dim Tag() As String
        Dim col() As Integer
        Dim row() As Integer
        Dim KeyAscii As Short
        Dim nMax As Short ' nombre maximum de cellule
        Dim Nstack As Short ' dernier record
        Dim Istack As Short ' numero du dernier record
        Dim VarType_Renamed() As String
        Dim colSel() As Integer ' cell colmun selected
        Dim rowSel() As Integer ' cell ligne selectedew
    End Structure

    Private Stack As Objet_Stack

    ''' <summary>
    ''' Pending values set by the property setters and consumed by Write_Record and Replace_Record;
    ''' the col, row, Tag and VarStack getters also reload them from the current record.
    ''' </summary>
    Private loTag As String
    Private loVarStack As Object
    Private loCol As Integer
    Private loRow As Integer
    ''' <summary>
    ''' Reading col copies the current record's value into the pending field, so a later
    ''' Replace_Record or Write_Record reuses it unless col is set again; with Istack below 0 it
    ''' returns 0 and leaves the pending value alone.
    ''' </summary>
    Public Property col() As Integer
        Get
            Dim vcol As Integer
            If Stack.Istack < 0 Then
                ' warning error
            Else
                vcol = Stack.col(Stack.Istack)
                loCol = vcol
            End If
            col = vcol
        End Get
        Set(ByVal Value As Integer)
            loCol = Value
        End Set
    End Property
    Public ReadOnly Property colSel() As Integer
        Get
            Dim vColSel As Integer
            If Stack.Istack < 0 Then
                ' warning error
            Else
                vColSel = Stack.colSel(Stack.Istack)
            End If
            colSel = vColSel
        End Get
    End Property

    ''' <summary>
    ''' Undo and redo are done by the caller moving this cursor; the setter does no range check
    ''' against 0 or Nstack.
    ''' </summary>
    Public Property Istack() As Short
        Get
            Istack = Stack.Istack
        End Get
        Set(ByVal Value As Short)
            Stack.Istack = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored and returned only; no other member of this class reads it.
    ''' </summary>
    Public Property KeyAscii() As Short
        Get
            KeyAscii = Stack.KeyAscii
        End Get
        Set(ByVal Value As Short)
            Stack.KeyAscii = Value
        End Set
    End Property

    Public ReadOnly Property nMax() As Short
        Get
            nMax = Stack.nMax
        End Get
    End Property

    Public ReadOnly Property Nstack() As Short
        Get
            Nstack = Stack.Nstack
        End Get
    End Property

    Public Property row() As Integer
        Get
            Dim vrow As Integer
            If Stack.Istack < 0 Then
                ' warning error
            Else
                vrow = Stack.row(Stack.Istack)
                loRow = vrow
            End If
            row = vrow
        End Get
        Set(ByVal Value As Integer)
            loRow = Value
        End Set
    End Property
    Public ReadOnly Property rowSel() As Integer
        Get
            Dim vRowSel As Integer
            If Stack.Istack < 0 Then
                ' warning error
            Else
                vRowSel = Stack.rowSel(Stack.Istack)
            End If
            rowSel = vRowSel
        End Get
    End Property

    Public Property Tag() As String
        Get
            Dim vTag As String
            If Stack.Istack < 0 Then
                ' warning error
            Else
                vTag = Stack.tag(Stack.Istack)
                loTag = vTag
            End If
            Tag = vTag
        End Get
        Set(ByVal Value As String)
            loTag = Value
        End Set
    End Property

    Public Property VarStack() As Object
        Get
            Dim vVarStack As Object
            If Stack.Istack < 0 Then
                ' warning error
            Else
                With Stack
                    vVarStack = .VarStack(.Istack)
                    loVarStack = vVarStack
                End With
            End If
            VarStack = vVarStack
        End Get
        Set(ByVal Value As Object)
            loVarStack = Value
        End Set
    End Property

    ''' <summary>
    ''' Holds the TypeName of the stored value as it was when the record was written.
    ''' </summary>
    Public ReadOnly Property VarType_Renamed() As String
        Get
            Dim vvarType As String
            If Stack.Istack < 0 Then
                ' warning error
            Else
                vvarType = Stack.VarType_Renamed(Stack.Istack)
            End If
            VarType_Renamed = vvarType
        End Get
    End Property

    ''' <summary>
    ''' Starts with Nstack 1 and Istack 0, so the first Write_Record drops Nstack to 0 and then
    ''' grows it back to 1, filling slot 1.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        With Stack
            .nMax = 5
            .Nstack = 1
            .Istack = 0
            ReDim .tag(.Nstack)
            ReDim .VarType_Renamed(.Nstack)
            ReDim .VarStack(.Nstack)
            ReDim .col(.Nstack)
            ReDim .row(.Nstack)
            ReDim .colSel(.Nstack)
            ReDim .rowSel(.Nstack)
        End With
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' Overwrites the record under the cursor without changing Nstack or Istack; it does nothing
    ''' while the cursor is on the empty slot 0.
    ''' </summary>
    Public Sub Replace_Record()
        If Stack.Istack = 0 Then Exit Sub
        Dim nCols As Integer
        Dim nRows As Integer
        Dim TypeDeVariable As String
        TypeDeVariable = TypeName(loVarStack)
        ' nRows and nCols count extra rows and columns beyond the anchor cell; for a single Double
        ' or an unsupported type both stay 0, so the selection is one cell.
        Select Case TypeDeVariable
            Case "string"
                Var_Is_String(loVarStack, nRows, nCols)
            Case "double"
                nCols = 0
                nRows = 0
            ' For a one-dimensional array with upper bound 4, nCols is 3 and nRows stays 0; a
            ' second dimension sets nRows from its upper bound the same way.
            Case "double()"
                ' le fichier est un tableau
                nCols = UBound(CType(loVarStack, System.Array)) - 1
                If CType(loVarStack, System.Array).Rank > 1 Then
                    nRows = UBound(CType(loVarStack, System.Array), 2) - 1
                End If
            Case Else
                ' not supported yet
        End Select
        With Stack
            .col(.Istack) = loCol
            .row(.Istack) = loRow
            .tag(.Istack) = loTag
            ' A zero coordinate is treated as unset and pushed to 1, so colSel and rowSel are
            ' always computed from at least 1.
            If .col(.Istack) = 0 Then .col(.Istack) = 1
            If .row(.Istack) = 0 Then .row(.Istack) = 1
            .colSel(.Istack) = .col(.Istack) + nCols
            .rowSel(.Istack) = .row(.Istack) + nRows
            .VarStack(.Istack) = loVarStack
            .VarType_Renamed(.Istack) = TypeName(loVarStack)
        End With
    End Sub
    ''' <summary>
    ''' loVarStack is passed ByRef, so the caller's pending string is replaced by its
    ''' line-normalised form, and that form is what gets stored.
    ''' </summary>
    Private Sub Var_Is_String(ByRef vVarStack As Object, ByRef nRows As Integer, ByRef nCols As Integer)
        vVarStack = Replace((vVarStack), Chr(13) & Chr(10), Chr(13))
        vVarStack = Replace((vVarStack), Chr(13) & Chr(10), Chr(13))
        ' After this step every line break is a lone CR, so one Split covers CRLF, LF and CR
        ' input.
        vVarStack = Replace((vVarStack), Chr(10), Chr(13))
        Dim tLines() As String
        Dim tcells() As String
        tLines = Split(vVarStack, Chr(13))
        tcells = Split(tLines(0), Chr(9))
        ' A trailing break yields an empty last element that is not counted. Example: "a<TAB>b
        ' CRLF c<TAB>d CRLF" gives three parts (UBound 2), so nRows is 1; the first line has
        ' UBound 1 after the tab split, so nCols is 1, which means a 2 by 2 range.
        If Right(CType(vVarStack, String), 1) = Chr(13) Then
            nRows = UBound(tLines) - 1
        Else
            nRows = UBound(tLines)
        End If
        nCols = UBound(tcells)
    End Sub
    ''' <summary>
    ''' Pushes the pending values as a new top record and moves the cursor onto it.
    ''' </summary>
    Public Sub Write_Record()
        Dim nCols As Integer
        Dim nRows As Integer
        Dim i As Short
        Dim TypeDeVariable As String
        TypeDeVariable = TypeName(loVarStack)
        Select Case TypeDeVariable
            Case "string"
                Var_Is_String(loVarStack, nRows, nCols)
            Case "double"
                nCols = 0
                nRows = 0
            Case "double()"
                ' le fichier est un tableau
                nCols = UBound(CType(loVarStack, System.Array)) - 1
                If CType(loVarStack, System.Array).Rank > 1 Then
                    nRows = UBound(CType(loVarStack, System.Array), 2) - 1
                End If
            Case Else
                ' not supported yet
        End Select
        With Stack
            ' Writing after an undo discards every record above the cursor, so redo is no longer
            ' possible past the new entry.
            If .Nstack > .Istack Then
                ' on est plus dans la pile
                .Nstack = .Istack
            End If
            ' When the history is full at nMax records, slots 2 to nMax shift down one place,
            ' dropping the oldest record, and the new record goes into slot nMax.
            If .Nstack = .nMax Then
                For i = 1 To .Nstack - 1
                    .VarStack(i) = .VarStack(i + 1)
                    .VarType_Renamed(i) = .VarType_Renamed(i + 1)
                    .colSel(i) = .colSel(i + 1)
                    .rowSel(i) = .rowSel(i + 1)
                    .col(i) = .col(i + 1)
                    .row(i) = .row(i + 1)
                    .tag(i) = .tag(i + 1)
                Next
            Else
                ' ReDim Preserve resizes every array to Nstack, which also trims arrays left
                ' longer by the truncation above.
                If (.Nstack + 1 <= .nMax) Then
                    .Nstack = .Nstack + 1
                End If
                ReDim Preserve .VarStack(.Nstack)
                ReDim Preserve .VarType_Renamed(.Nstack)
                ReDim Preserve .colSel(.Nstack)
                ReDim Preserve .rowSel(.Nstack)
                ReDim Preserve .col(.Nstack)
                ReDim Preserve .row(.Nstack)
                ReDim Preserve .tag(.Nstack)
            End If
            .Istack = .Nstack ' on place le pointeur au dernier record
            .col(.Istack) = loCol
            .row(.Istack) = loRow
            .tag(.Istack) = loTag
            If .col(.Istack) = 0 Then .col(.Istack) = 1
            If .row(.Istack) = 0 Then .row(.Istack) = 1
            .colSel(.Istack) = .col(.Istack) + nCols
            .rowSel(.Istack) = .row(.Istack) + nRows
            .VarStack(.Istack) = loVarStack
            .VarType_Renamed(.Istack) = TypeName(loVarStack)
        End With
    End Sub
End Class
