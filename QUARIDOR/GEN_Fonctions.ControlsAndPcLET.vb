' Shared helpers for Windows Forms screens and the Pc-LET dose-response fit: collecting numbered
' controls into an array, setting a property across a control tree by reflection, decoding
' FontStyle flags, a complementary error function, the fitted curve and its derivatives,
' formatting, restyling GroupBoxes and writing a text file. The curve routines read the fit stored
' at VAR_Pc_LETFit(Indice), so the module-level Indice must be set before they are called. The
' control helpers walk Controls collections depth-first, and InitArray shares one array through
' its recursion by reference.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Math
Imports Microsoft.VisualBasic
Imports System
Imports System.Globalization
Imports QUARIDOR.TCHART3D2_Definitions
Imports System.IO
Imports System.IO.Ports
Imports MccDaq
Imports NLog

Partial Public Module GEN_Fonctions

    ''' <summary>
    ''' Collects every control under Ctrl whose name is Aname plus a number into the slot of that
    ''' number, e.g. "lbl3" lands in objArray(3). The array is passed ByRef so that growth made in
    ''' nested calls is visible to the caller.
    ''' </summary>
    Public Function InitArray(ByRef Ctrl As Control, ByVal Aname As String, _
                          Optional ByRef objArray() As Object = Nothing) As Object()

        If objArray Is Nothing Then
            ' ReDim to -1 yields a zero-length array, so the Length check and ReDim Preserve below
            ' work on the first call.
            ReDim objArray(-1)
        End If

        Dim MyIndex As Integer

        For Each child As Control In Ctrl.Controls

            ' String.Equals is ordinal and case-sensitive, unaffected by Option Compare Text. A
            ' suffix that is not an integer, such as "lblName", fails the implicit conversion and
            ' the empty Catch skips that control.
            If child.Name.Length >= Aname.Length AndAlso child.Name.Substring(0, Aname.Length).Equals(Aname) Then
                'We have a match. 
                Try
                    'strip out the index value from the control's name.. 

                    MyIndex = child.Name.Substring(Aname.Length, child.Name.Length - Aname.Length)

                    'need to ensure you have enough room in the array. 

                    If MyIndex < objArray.Length Then

                        'if you've got enough room, then just set the value to the arraySlot
                        objArray(MyIndex) = child

                    Else

                        'need to make the array bigger... 
                        ReDim Preserve objArray(MyIndex)
                        ' Example: with Length 2, "lbl3" grows the array to four slots, leaving
                        ' slot 2 as Nothing until another match fills it. A repeated index
                        ' overwrites the earlier control.
                        objArray(MyIndex) = child

                    End If

                Catch ex As Exception

                End Try

            End If

            'this method is called recursively.. 
            InitArray(child, Aname, objArray)

        Next

        ' The result can hold Nothing in slots whose number had no matching control.
        Return objArray

    End Function

    Public Function getIndex(ByVal eventSend As Object) As Integer

        ' Name is read by late binding, so eventSend may be any object with a Name member.
        Return parseInt((CStr(eventSend.name)), False, 1)

    End Function

    Public Function isBold(ByVal style As System.Drawing.FontStyle) As Boolean

        ' FontStyle is a flags enum whose ToString lists every set flag, e.g. "Bold, Italic", so
        ' Contains detects one flag within a combination.
        isBold = style.ToString.Contains("Bold")

    End Function
    Public Function isItalic(ByVal style As System.Drawing.FontStyle) As Boolean

        isItalic = style.ToString.Contains("Italic")

    End Function

    Public Function isStrikeout(ByVal style As System.Drawing.FontStyle) As Boolean

        isStrikeout = style.ToString.Contains("Strikeout")

    End Function

    Public Function isUnderline(ByVal style As System.Drawing.FontStyle) As Boolean

        isUnderline = style.ToString.Contains("Underline")

    End Function

    ''' <summary>
    ''' Sets property fieldName to newValue on startCtrl and all its descendants whose runtime type
    ''' name appears in typeNames, then recurses through the late-bound Controls member.
    ''' </summary>
    Public Sub modifyFieldForAllControls(ByRef startCtrl As Object, ByVal fieldName As String, ByVal newValue As Object, ByVal typeNames() As String)

        If startCtrl IsNot Nothing Then

            'Pro se nelle qualificazioni richieste, modifica le proprieta' 
            'specificate (simile a InitArray, ma non usa/crea array)
            'Input: startCtrl control che rappresenta la radice assoluta
            '       da cui partire per modificare le sue proprieta' e
            '       anche dei suoi sottoelementi presenti nel vettore fieldNames 
            '       assieme al loro valore newValue su sottoproprieta'
            '       elencate in typeNames
            For Each tStr As String In typeNames
                ' GetType.Name is the short name without namespace, e.g. "TextBox", and the match
                ' is case-sensitive.
                If tStr.Equals(startCtrl.GetType.Name) Then
                    For Each pi As Reflection.PropertyInfo In startCtrl.GetType.GetProperties
                        If pi.Name.Equals(fieldName) Then

                            ' newValue must be assignable to the property type, otherwise SetValue
                            ' throws.
                            pi.SetValue(startCtrl, newValue)
                        End If

                    Next
                End If
            Next

            For Each ctrl As Object In startCtrl.controls

                modifyFieldForAllControls(ctrl, fieldName, newValue, typeNames)

            Next

        End If

    End Sub

    'EQUIVALENTI IN MatLab: erf(y) e erfc(y)
    Public Function ERFC(ByRef y As Double) As Double

        Dim x, T, Z As Double
        'sostituzione della funzione erf(y) con la funzione erfc(y)
        'errorfunc.pas (freeware)
        x = Abs(y)            'Argomento di Erfc(x) per eq. 7.1.1 Pag. 298
        T = 1 / (1 + 0.5 * x)
        ' Polynomial in T inside the exponential approximates erfc(|y|). Check at y = 0: T = 1 and
        ' the coefficients add up to about 1.26551226, cancelling the constant, so Z is about 1.
        Z = T * System.Math.Exp(-x * x - 1.26551223 + T * (1.00002368 + T * (0.37409196 + _
            T * (0.09678418 + T * (-0.18628806 + T * (0.27886807 + T * (-1.13520398 + _
            T * (1.48851587 + T * (-0.82215223 + T * 0.17087277)))))))))

        If y >= 0 Then
            ERFC = Z
        Else
            ' Negative arguments use the symmetry erfc(-x) = 2 - erfc(x), giving results between 1
            ' and 2.
            ERFC = 2 - Z
        End If

        'fine di errorfunc.pas (freeware)
    End Function

    'Input: loValueX is a Double value mapped in interval [0,1]
    'Output: FuncLet is a Double value, the Dose-Response functional

    Public Function FuncPcLET(ByRef loValueX As Double, ByVal FunctType As String) As Double

        If Indice = 0 Then
            FuncPcLET = 0
        End If

        With VAR_Pc_LETFit(Indice)

            ' Select Case on strings follows Option Compare Text, so "Forced" also matches.
            Select Case FunctType

                Case "forced"
                    ' Curve x^L / (x^L + E(1-x)^T) rises from 0 at x = 0 to 1 at x = 1. Example:
                    ' with L = T and E = 1, x = 0.5 gives 0.5.
                    FuncPcLET = loValueX ^ .Forced_L_SI / (loValueX ^ .Forced_L_SI + .Forced_E_SI * (1 - loValueX) ^ .Forced_T_SI)

                Case "spontaneous"
                    FuncPcLET = loValueX ^ .Spontaneous_L_SI / (loValueX ^ .Spontaneous_L_SI + .Spontaneous_E_SI * (1 - loValueX) ^ .Spontaneous_T_SI)

                Case Else
                    FuncPcLET = 0
            End Select

        End With

    End Function

    Public Function FuncPcLET_Deriv(ByRef loValueX As Double, ByVal FunctType As String, ByVal DerivType As String) As Double

        ' a, b and e take the L, E and T parameters of the chosen curve.
        Dim a, b, e As Double

        If Indice = 0 Then
            FuncPcLET_Deriv = 0
        End If

        With VAR_Pc_LETFit(Indice)

            Select Case FunctType

                Case "forced"
                    a = .Forced_L_SI
                    b = .Forced_E_SI
                    e = .Forced_T_SI

                Case "spontaneous"
                    a = .Spontaneous_L_SI
                    b = .Spontaneous_E_SI
                    e = .Spontaneous_T_SI

                Case Else
                    FuncPcLET_Deriv = 0
            End Select

            Select Case DerivType

                Case "X"
                    ' Derivative of x^a / (x^a + b(1-x)^e) with respect to x, obtained by the
                    ' quotient rule and factored as b x^(a-1) (1-x)^(e-1) (a(1-x) + e x) over the
                    ' squared denominator.
                    FuncPcLET_Deriv = b * (1 - loValueX) ^ (e - 1) * loValueX ^ (a - 1) * (a * (1 - loValueX) + e * loValueX) / (b * (1 - loValueX) ^ e + loValueX ^ a) ^ 2

                Case "1-X"
                    ' Derivative with respect to x of the same curve evaluated at 1-x, which is
                    ' the negated first derivative taken at 1-x.
                    FuncPcLET_Deriv = b * (1 - loValueX) ^ (a - 1) * loValueX ^ (e - 1) * (-e * (1 - loValueX) - a * loValueX) / (b * loValueX ^ e + (1 - loValueX) ^ a) ^ 2

                Case Else
                    FuncPcLET_Deriv = 0

            End Select

        End With

    End Function

    'Format -------------------------------------------------
    Public Function loFormat(ByRef loExpression As Object, ByRef FormatStyle As String) As String

        ' A style containing "/yy", e.g. "dd/mm/yy", is taken as a date request: the value is read
        ' as an OLE Automation day count and printed in the current culture's default format,
        ' ignoring FormatStyle.
        If InStr(FormatStyle.ToString, "/yy", CompareMethod.Text) = 0 Then
            loFormat = Format(loExpression, FormatStyle)
        Else
            loFormat = Date.FromOADate(CDbl(loExpression)).ToString()
        End If

    End Function

    ''' <summary>
    ''' Only GroupBoxes directly on the form are restyled, down to two levels: their children become
    ''' regular 8.25, nested GroupBoxes become bold 8 with regular children.
    ''' </summary>
    Public Sub UpdateFrameFont(ByRef Form As Form)
        Dim ctrl As Control
        Dim objTI As TextInfo = System.Globalization.CultureInfo.CurrentCulture.TextInfo
        For Each ctrl In Form.Controls
            If TypeOf ctrl Is GroupBox Then

                ctrl.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold)

                ' ToTitleCase leaves words written entirely in capitals unchanged.
                ctrl.Text = objTI.ToTitleCase(ctrl.Text)

                For Each ctrlList As Control In ctrl.Controls
                    ctrlList.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular)

                    If TypeOf ctrlList Is GroupBox Then

                        ctrlList.Text = objTI.ToTitleCase(ctrlList.Text)

                        ctrlList.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold)

                        For Each Child_ctrlList As Control In ctrlList.Controls
                            Child_ctrlList.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular)
                        Next


                    End If
                Next

            End If
        Next

    End Sub


    ''' <summary>
    ''' SavingFile holds the text written, SavingPath the target file. Failures are appended to
    ''' errMessage, each on a new line, instead of being thrown.
    ''' </summary>
    Public Sub SavingGEN_Info_SaveStringFile(ByVal SavingPath As String, ByVal SavingFile As String, _
                                             Optional ByRef errMessage As String = "")


        If Not File.Exists(SavingPath) Then ' if the file exists, iF NOT, SAVINGFILE DOESN'T EXIST, SO CREATE IT!!

            Try
                ' File.Create returns an open stream. Closing it releases the handle so
                ' WriteAllText can open the file.
                File.Create(SavingPath).Close() 'Close function is used to give a clear cut to the file
            Catch excCreate As Exception
                errMessage = errMessage & vbCrLf &
                    "Error creating file " & SavingPath & vbCrLf & excCreate.Message.ToString

            End Try
        End If
        Try
            ' The write is attempted even if creation failed, and it replaces any existing
            ' content.
            File.WriteAllText(SavingPath, SavingFile)
            CType(frmGEN_Main.sbStatusBar.Items(0), ToolStripStatusLabel).Text = "Status: file saved successfully"
            ' DoEvents lets the status bar repaint before the routine returns.
            Application.DoEvents()
        Catch excWrite As Exception
            CType(frmGEN_Main.sbStatusBar.Items(0), ToolStripStatusLabel).Text = "Status: error saving files"
            Application.DoEvents()
            errMessage = errMessage & vbCrLf &
                "error saving file - " & excWrite.Message.ToString


        End Try

    End Sub


End Module
