' Helper routines for the program's grids, matrices, licence start-up and forms. A grid selection
' can be narrowed to its block of numeric cells, and the 1-based limits are written into the ASCII
' import form that is active. Three routines solve a banded linear system; they must be called in
' this order with the same Nx and Mbd: LU_Band_Decomp, then LU_Ly_eq_b, then LU_Ux_Eq_y. Start-up
' runs login, expiration and disclaimer checks through values kept with GetSetting/SaveSetting,
' and the edit points of the current data set are rebuilt with excluded points marked by negated
' indices. The remaining routines read grid rows or columns, select control text, format the
' clock, and collect numbered controls into arrays indexed by the number in their names.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Data
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports MccDaq
Imports NLog
Imports TeeChart

Partial Public Module GEN_Fonctions

    ''' <summary>
    ''' Narrows the selected rows firstrow..lastrow (0-based grid indices) to the numeric block
    ''' inside them and writes the limits into whichever import form is the active MDI child. For
    ''' any other active form only EndEdit runs. firstrow itself is never tested, because the
    ''' downward scan starts at firstrow+1 and the upward scan at lastrow-1.
    ''' </summary>
    Sub UpdateAsciiLoad(ByRef loFlexTable As DataGridView, ByRef firstrow As Integer, ByRef lastrow As Integer, _
        ByRef curCol As Integer)

        '------------------------------------------------------------------------
        '   update grid's table
        '------------------------------------------------------------------------

        Dim lbOK As Boolean

        ' Variables locales
        Dim TRowIndex As Integer
        Dim TColIndex As Integer

        Dim lastColIndex As Integer
        Dim newLastRow As Integer
        Dim firstColIndex As Integer
        Dim NewFirstRow As Integer

        '------------------------------------------------------------------------

        TRowIndex = 0
        TColIndex = 0
        lastColIndex = 0
        newLastRow = 0
        firstColIndex = 0

        ' Any exception, such as a cell index past the grid, jumps to MonErreur and leaves
        ' silently, so the form fields keep their previous values.
        On Error GoTo MonErreur

        ' A one-row selection has no block to narrow.
        If firstrow = lastrow Then
            Exit Sub
        End If

        With loFlexTable
            ' Commits any pending cell edit so the values tested below are the ones shown in the
            ' grid.
            .EndEdit()

            Select Case frmGEN_Main.ActiveMdiChild.Name

                Case "frmGEN_Ascii"

                    'check the selected block
                    'search first (upper) and last (lower)
                    '...search upper...

                    Do
                        ' Steps down from firstrow+1 until a numeric cell in curCol is found or
                        ' lastrow is reached. E.g. firstrow=0, lastrow=10 with numbers in rows
                        ' 3..8 stops at TRowIndex=3, so NewFirstRow=3.
                        TRowIndex = TRowIndex + 1


                        With .Item(curCol, firstrow + TRowIndex)

                            'update current Cell
                            lbOK = loIsNumeric(.Value)
                        End With
                    Loop While Not (lbOK Or (firstrow + TRowIndex = lastrow))

                    NewFirstRow = firstrow + TRowIndex

                    '...search lower...
                    TRowIndex = 0

                    ' Clamps lastrow to the last grid row before it is used as a cell index;
                    ' lastrow is ByRef, so the caller sees the clamped value too.
                    If (lastrow >= .RowCount) Then
                        lastrow = .RowCount - 1
                    End If

                    Do

                        ' Steps up from lastrow-1; in the example row 8 is the first numeric cell
                        ' met, so newLastRow=8.
                        TRowIndex = TRowIndex - 1


                        With .Item(curCol, lastrow + TRowIndex)

                            'update current Cell
                            lbOK = loIsNumeric(.Value)
                        End With

                    Loop While Not (lbOK Or (lastrow + TRowIndex = firstrow))

                    newLastRow = lastrow + TRowIndex

                    ' Reaching either limit means no numeric cell was found in that direction, so
                    ' nothing is written. Otherwise the 0-based rows become 1-based field values,
                    ' 4 and 9 in the example.
                    If newLastRow <> firstrow And NewFirstRow <> lastrow Then
                        frmGEN_Ascii.txtPoints_FirstRow.Value = NewFirstRow + 1
                        frmGEN_Ascii.txtPoints_LastRow.Value = newLastRow + 1

                    End If

                ' Finds the first column from curCol onward whose rows hold a numeric block, then
                ' extends rightward along that block's first row to get the Y column range.
                Case "frmGEN_Ascii_Profils"

                    'Asccii_Profils Form
                    '===================

                    '... find COL_Y block limits
                    '...... search top limits of the next block...
                    '...... the selection is made col by col ( TColIndex )

                    TColIndex = 0
                    lastColIndex = 0

                    ' Each candidate column gets the same down and up scans as above; here lastrow
                    ' is not clamped to the row count.
                    For TColIndex = 0 To .ColumnCount - curCol
                        '..... search upper...
                        TRowIndex = 0
                        Do
                            TRowIndex = TRowIndex + 1

                            With .Item(curCol + TColIndex, firstrow + TRowIndex)

                                'update current Cell
                                lbOK = loIsNumeric(.Value)
                            End With

                        Loop While Not (lbOK Or (firstrow + TRowIndex = lastrow))

                        NewFirstRow = firstrow + TRowIndex

                        '..... search lower...
                        TRowIndex = 0

                        Do

                            TRowIndex = TRowIndex - 1


                            With .Item(curCol + TColIndex, lastrow + TRowIndex)

                                'update current Cell
                                lbOK = loIsNumeric(.Value)
                            End With

                        Loop While Not (lbOK Or (lastrow + TRowIndex = firstrow))

                        newLastRow = lastrow + TRowIndex

                        ' The first column whose scans stop short of both limits fixes the block.
                        ' If none does, firstColIndex stays 0 and the row limits from the last
                        ' column tried remain.
                        If newLastRow <> firstrow And NewFirstRow <> lastrow Then
                            firstColIndex = curCol + TColIndex
                            Exit For
                        End If

                    Next

                    '... find last col_Y block ...
                    '...... search right limits of the next block...
                    '...... the selection is made row by row ( TColIndex )

                    TColIndex = firstColIndex

                    ' Walks right from firstColIndex along row NewFirstRow while the cells stay
                    ' numeric; passing the last column forces lbOK to False, which stops the loop.
                    ' E.g. firstColIndex=2 with columns 3 and 4 numeric and column 5 not ends at
                    ' TColIndex=5, so lastColIndex=4.
                    Do
                        TColIndex = TColIndex + 1

                        If TColIndex < .ColumnCount Then
                            With .Item(TColIndex, NewFirstRow)

                                'update current Cell
                                lbOK = loIsNumeric(.Value)
                            End With
                        Else
                            lbOK = False
                        End If

                    Loop While TColIndex <= .ColumnCount And lbOK = True
                    lastColIndex = TColIndex - 1

                    ' All four limits are written 1-based, and only when the row scans found a
                    ' block.
                    If newLastRow <> firstrow And NewFirstRow <> lastrow Then
                        frmGEN_Ascii_Profils.txtProfils_FirstRow.Value = NewFirstRow + 1
                        frmGEN_Ascii_Profils.txtprofils_LastRow.Value = newLastRow + 1
                        frmGEN_Ascii_Profils.txtProfils_FirstCol_Y.Value = firstColIndex + 1
                        frmGEN_Ascii_Profils.txtProfils_LastCol_Y.Value = lastColIndex + 1

                    End If

            End Select

        End With

        Exit Sub

MonErreur:

        Exit Sub

    End Sub
	

	''' <summary>
	''' LU factorisation of a band matrix, done column by column without pivoting. Both arrays use
	''' band storage with rows 1..Nx and 2*Mbd+1 columns: element (i, i+k) sits at (i, Mbd+1+k), so
	''' column Mbd+1 is the diagonal. On return Mat_LU holds U on and right of that column, and the
	''' multipliers of L below it; L's unit diagonal is not stored.
	''' </summary>
	Sub LU_Band_Decomp(ByRef Mat_A(,) As Double, ByRef Mat_LU(,) As Double, _
		  ByRef Nx As Integer, ByRef Mbd As Integer)

		'-------------------------------------------------------------------
		'   For a general matrix in band form of bandwidth Mbd. There are
		'   Mbd super-diagonal and Mbd subdiagonals. Such matrix (pentadiagonal ifMbd = 2)
		'   are common when modeling electromagnetic transients in electrical networks.
		'   Routine LU_Band_Decomp upper and lower triangles for these matrices.
		'-------------------------------------------------------------------
		'   Args: inputs  Mat_A() bande de coeffcients
		'         outputs Mat_LU() triangulated matrix
		'         inputs  Nx, bande size
		'				  Mbd, boundary bandwidth
		'-------------------------------------------------------------------
		'   Var:  a = number of rows and column
		'         b,c = loops variable
		'-------------------------------------------------------------------

		Dim a As Integer
		Dim b As Integer
		Dim c As Integer

		' Column a is finished before column a+1, because both inner loops read U and L entries of
		' earlier columns.
		For a = 1 To Nx
			' U(a-c, a) = A(a-c, a) minus the sum of L(a-c, a-b)*U(a-b, a) for b > c; Mat_LU(a-c,
			' Mbd+1+c-b) is L(a-c, a-b). Descending c is required, because each entry needs U(a-b,
			' a) for b > c, which this loop has already produced, and the diagonal U(a,a) comes
			' last.
			For c = Mbd To 0 Step -1
				' Skips band positions that would lie above row 1.
				If a + (-c) > 0 Then
					Mat_LU(a + (-c), Mbd + 1 + c) = Mat_A(a + (-c), Mbd + 1 + c)

					For b = c + 1 To Mbd
						If a + (-b) > 0 Then
							Mat_LU(a + (-c), Mbd + 1 + c) = Mat_LU(a + (-c), Mbd + 1 + c) - Mat_LU(a + (-c), Mbd + 1 + c - b) * Mat_LU(a + (-b), Mbd + 1 + b)
						End If

					Next b

				End If

			Next c

			' A zero pivot is replaced by 1e-30 so that the divisions below and in LU_Ux_Eq_y
			' never divide by zero.
			If Mat_LU(a, Mbd + 1) = 0.0# Then Mat_LU(a, Mbd + 1) = 10 ^ -30

			' L(a+c, a) = (A(a+c, a) minus the sum of L(a+c, a-b)*U(a-b, a)) / U(a,a). For Mbd=1
			' (tridiagonal) this reduces to L(a+1,a) = A(a+1,a)/U(a,a), and the upper part above
			' gives U(a,a) = A(a,a) - L(a,a-1)*U(a-1,a).
			For c = 1 To Mbd
				If a + c <= Nx Then
					Mat_LU(a + c, Mbd + 1 - c) = Mat_A(a + c, Mbd + 1 - c) / Mat_LU(a, Mbd + 1)

					For b = 1 To (Mbd + 1 - c) - 1
						' Stops once row a-b would fall below 1.
						If a <= b Then Exit For

						Mat_LU(a + c, Mbd + 1 - c) = Mat_LU(a + c, Mbd + 1 - c) - Mat_LU(a + c, Mbd + 1 - c - b) * Mat_LU(a + (-b), Mbd + 1 + b) / Mat_LU(a, Mbd + 1)

					Next b

				Else

					' Row a+c is past Nx, and larger c only goes further, so the remaining offsets
					' are skipped.
					Exit For

				End If

			Next c

		Next a

	End Sub
	''' <summary>
	''' Forward substitution with the unit lower triangle from LU_Band_Decomp; it overwrites
	''' Vec_b(1..Nx) in place with y where Ly = b. Row a subtracts L(a, a-k)*y(a-k) for k = 1..Mbd,
	''' stored at column b = Mbd+1-k. No division is needed because L's diagonal is 1.
	''' </summary>
	Sub LU_Ly_eq_b(ByRef Mat_LU(,) As Double, ByRef Vec_b() As Double, _
		 ByRef Nx As Integer, ByRef Mbd As Integer)
		'--------------------------------------------------------------------------
		'   Forward subsitution. Routine to solve Ly_eq_b in a triangular system
		'--------------------------------------------------------------------------
		'   Args: inputs  Mat_LU() triangulated matrix
		'         inputs/outputs Vec_b() right-hand side vector (inputs)
		'                                answer vactor (outputs)
		'         inputs  Nx, bande size
		'				  Mbd, boundary bandwidth
		'--------------------------------------------------------------------------
		'   Var:  a = number of rows and column
		'         b = loop variable
		'--------------------------------------------------------------------------

		Dim a As Integer
		Dim b As Integer

		' Rows run from 1 upward so that each y(a-k) used is already final.
		For a = 1 To Nx

			For b = Mbd To 1 Step -1

				' As b decreases the referenced row a-Mbd-1+b moves up, so once it reaches 0 every
				' later b is out of range too.
				If a - Mbd - 1 + b > 0 Then
					Vec_b(a) = Vec_b(a) - Mat_LU(a, b) * Vec_b(a - Mbd - 1 + b)
				Else
					Exit For
				End If

			Next b

		Next a

	End Sub
	''' <summary>
	''' Back substitution with the U stored in Mat_LU. It fills Vec_X(1..Nx) from Vec_Y, which is
	''' only read, using x(a) = (y(a) minus the sum of U(a, a+b)*x(a+b)) / U(a,a). Delta returns the
	''' sum of |x(a)| over all rows.
	''' </summary>
	Sub LU_Ux_Eq_y(ByRef Mat_LU(,) As Double, ByRef Vec_X() As Double, ByRef Vec_Y() As Double, _
		 ByRef Delta As Double, ByRef Nx As Integer, ByRef Mbd As Integer)
		'--------------------------------------------------------------------------
		'   Back substitution. Routine to solve Ux_eq_y in a triangular system
		'--------------------------------------------------------------------------
		'   Args: inputs  Mat_LU() triangulated matrix
		'         outputs Vec_Y() right-hand side vector (outputs)
		'         inputs  Vec_X() answer vactor (inputs)
		'		  Delta : maximum error
		'         inputs  Nx, bande size
		'				  Mbd, boundary bandwidth
		'--------------------------------------------------------------------------
		'   Var:  a = number of rows and column
		'         b = loop variable
		'--------------------------------------------------------------------------

		Dim a As Integer
		Dim b As Integer

		' On any error the routine exits at once, leaving Vec_X and Delta only partly computed.
		On Error GoTo err

		Delta = 0.0#

		' Rows run from Nx downward so that each x(a+b) read is already solved.
		For a = Nx To 1 Step -1
			Vec_X(a) = Vec_Y(a) / Mat_LU(a, Mbd + 1)

			For b = 1 To Mbd
				If a + b <= Nx Then
					' Dividing each term by the pivot separately gives the same result as dividing
					' the whole difference once.
					Vec_X(a) = Vec_X(a) - Mat_LU(a, Mbd + 1 + b) * Vec_X(a + b) / Mat_LU(a, Mbd + 1)
				Else
					' Column a+b would be past Nx, and larger b only goes further.
					Exit For
				End If

			Next b

			' Delta is the 1-norm of the solution; e.g. x = (1, -2, 0.5) gives 3.5.
			Delta = Delta + Math.Abs(Vec_X(a))

		Next a

		Exit Sub
err: Exit Sub

	End Sub
	''' <summary>
	''' Runs the start-up licence sequence in this order: password check, expiration check,
	''' disclaimer, saving of credentials, logo, then version control. Login, password and email are
	''' read from, and written back to, the application's Settings_v8 section. The Company and
	''' GEN_Info fields carry values between this routine, the login dialog and the
	''' frmCLIENT_gestion checks.
	''' </summary>
	Public Sub Main_Client()

		' Gestion table client: passwords and parameters
		'================================================
		GEN_Info.Customer = GetSetting(My.Application.Info.Title, "Settings_v8", "Company_Login", "Evaluation")
		'  find the corresponding password
		Dim lCompany_Password As String = GetSetting(My.Application.Info.Title, "Settings_v8", "Company_Password", "")
		Company.Email = GetSetting(My.Application.Info.Title, "Settings_v8", "Company_Email", "")

		'    Check password is conform
		'----------------------------

		Company.Password = lCompany_Password
		Company.Login = GEN_Info.Customer

		' Verify_Password reports a problem through Company.Message_Password; an empty message
		' means the check passed.
		Dim _Password_loops As Integer = 0
		frmCLIENT_gestion.Verify_Password()
		Dim lmsg As String
		While Company.Message_Password <> ""
			_Password_loops = _Password_loops + 1
			' The loop allows three login dialogs. On the fourth failure it shows the message with
			' the full version and the login, and End then terminates the program.
			If _Password_loops = 4 Then
				lmsg = Company.Message_Password & vbCrLf & "Version " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision & " - " & GEN_Info.Date_Today & vbCrLf & "Login: " + Company.Login
				MsgBox(lmsg, MsgBoxStyle.OkOnly, "Terminating Quaridor")
				End
			End If
			' The reason is shown in the dialog. Afterwards the login is read back from
			' Company.Login and the password from the stored setting.
			frmGEN_Login.lblEnterLogin.Text = Company.Message_Password
			frmGEN_Login.ShowDialog()
			GEN_Info.Customer = Company.Login
			lCompany_Password = GetSetting(My.Application.Info.Title, "Settings_v8", "Company_Password", "")
			frmCLIENT_gestion.Verify_Password()
		End While

		'    Check expiration date
		'----------------------------
		_Password_loops = 0
		' Copies the last login and password read into Company before the expiration check.
		Company.Password = lCompany_Password
		Company.Login = GEN_Info.Customer
		Company.Message_Expiration = ""
		frmCLIENT_gestion.Verify_Expiration()
		GEN_Info.expiration_date = Company.Expiration

		' A message containing "warning:" (case-insensitive) is only shown, and start-up
		' continues. Any other non-empty message enters the login loop below.
		If InStr(Company.Message_Expiration, "warning:", CompareMethod.Text) > 0 Then
			MsgBox(Company.Message_Expiration)

		Else

			While Company.Message_Expiration <> ""
				_Password_loops = _Password_loops + 1
				' Same three-dialog limit as the password loop, but this End exits without a
				' message.
				If _Password_loops = 4 Then
					End
				End If
				Navigation.Flag_Initialization = True
				Navigation.Flag_Initialization = False

				frmGEN_Login.lblEnterLogin.Text = Company.Message_Expiration
				frmGEN_Login.ShowDialog()
				GEN_Info.Customer = Company.Login
				lCompany_Password = GetSetting(My.Application.Info.Title, "Settings_v8", "Company_Password", "")


				frmCLIENT_gestion.Verify_Expiration()

			End While
		End If

		' Program_Stop can still end the program after both checks have passed.
		If Company.Program_Stop Then
			End
		End If

		'    Show Disclaimer
		'----------------------------

		Dim Contents As String = ""
		Dim _Read_Version As String = ""

		' The disclaimer key joins the four version parts with GEN_Info.Date_Today. When it
		' differs from the stored key, the disclaimer is shown and the new key is saved, so a
		' change in either part shows the disclaimer again.
		Contents = "License " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision & " - " & GEN_Info.Date_Today

		_Read_Version = GetSetting(My.Application.Info.Title, "Settings_v8", "Company_License_Version", "")

		If _Read_Version = Contents Then

		Else
			frmGEN_Disclaimer.ShowDialog()
			SaveSetting(My.Application.Info.Title, "Settings_v8", "Company_License_Version", Contents)

		End If

		' Replaces Nothing with an empty string before each value is passed to SaveSetting.
		If IsNothing(Company.Login) = True Then
			Company.Login = ""
		End If
		If IsNothing(lCompany_Password) = True Then
			lCompany_Password = ""
		End If
		If IsNothing(Company.Email) = True Then
			Company.Email = ""
		End If
		SaveSetting(My.Application.Info.Title, "Settings_v8", "Company_Login", Company.Login)
		SaveSetting(My.Application.Info.Title, "Settings_v8", "Company_Password", lCompany_Password)
		SaveSetting(My.Application.Info.Title, "Settings_v8", "Company_Email", Company.Email)

		'   Customer Logo
		'---------------

		frmCLIENT_gestion.Load_Logo()

		'    Check control version
		'----------------------------
		GEN_Info.VersionLight = False
		' VersionLight is reset to False just before Control_version runs.
		frmCLIENT_gestion.Control_version()

	End Sub


	''' <summary>
	''' Rebuilds the edit points of data set Indice from its data points and excludes points outside
	''' FirstPoint_Nb..LastPoint_Nb. It then applies offsets, refreshes the display and, when no fit
	''' type is set, fits a linear one. In the NoCor copy, Values_SI column 3 holds the index of the
	''' matching data point; a negative value marks the point as excluded, and that data point's own
	''' column 3 is set to -0.5.
	''' </summary>
	Sub Open_Actualisation_EditPoints()

		Dim ii, jj As Integer
		Dim b_Offset As Boolean

		On Error GoTo Erreur

		' Index 0 or an empty data set leaves nothing to rebuild.
		If Indice = 0 Then Exit Sub
		If VAR_DataPoints(Indice).NbPoints = 0 Then Exit Sub

		'   Check if offset applied on datapoints
		'   -------------------------------------
		With VAR_DataPoints(Indice)
			' The offset counts as applied when any of its three components is nonzero; b_Offset
			' is passed on to the corrected conversion.
			b_Offset = (Math.Abs(.Offset_SI(0)) + Math.Abs(.Offset_SI(1)) + Math.Abs(.Offset_SI(2)) > 0#)
		End With

		'   Create actual Edit_Points and Edit_Points_NoCor
		'   -----------------------------------------------
		GEN_DataPoints_To_EditPoints_NoCor(Indice)
		With VAR_EditPoints(Indice)
			'   Be sure we will take in account first point type when values and x are present
			'   -------------------------------------------------------------------------------
			If InStr(.LowerX_Type & "-" & .LowerY_Type, "value") > 0 Then
				ii = System.Math.Abs(VAR_EditPoints_NoCor(Indice).Values_SI(3, .FirstPoint_Nb))
				VAR_DataPoints(Indice).Values_SI(3, ii) = -0.5
				VAR_EditPoints_NoCor(Indice).Values_SI(3, .FirstPoint_Nb) = -ii
			End If

			'   Be sure we will take in account last point type when values and x are present
			'   -----------------------------------------------------------------------------
			If InStr(.LargerX_Type & "-" & .LargerY_Type, "value") > 0 Then
				ii = System.Math.Abs(VAR_EditPoints_NoCor(Indice).Values_SI(3, .LastPoint_Nb))
				VAR_DataPoints(Indice).Values_SI(3, ii) = -0.5
				VAR_EditPoints_NoCor(Indice).Values_SI(3, .LastPoint_Nb) = -ii
			End If

			'   Be sure we will not take in account first points
			'   ------------------------------------------------
			If .FirstPoint_Nb > 1 Then
				If VAR_EditPoints_NoCor(Indice).Values_SI(3, 1) > 0.0# Then
					For jj = 1 To .FirstPoint_Nb - 1
						ii = System.Math.Abs(VAR_EditPoints_NoCor(Indice).Values_SI(3, jj))
						VAR_DataPoints(Indice).Values_SI(3, ii) = -0.5
						VAR_EditPoints_NoCor(Indice).Values_SI(3, jj) = -ii
					Next jj
				End If
			End If

			'   Be sure that we will not take account last points
			'   -------------------------------------------------
			If .LastPoint_Nb < VAR_EditPoints_NoCor(Indice).NbPoints Then
				ii = VAR_EditPoints_NoCor(Indice).NbPoints
				If VAR_EditPoints_NoCor(Indice).Values_SI(3, ii) > 0.0# Then
					For jj = .LastPoint_Nb + 1 To VAR_EditPoints_NoCor(Indice).NbPoints
						ii = System.Math.Abs(VAR_EditPoints_NoCor(Indice).Values_SI(3, jj))
						VAR_DataPoints(Indice).Values_SI(3, ii) = -0.5
						VAR_EditPoints_NoCor(Indice).Values_SI(3, jj) = -ii
					Next jj
				End If
			End If

		End With

		' The corrected points are built only after every exclusion mark is set.
		GEN_EditPoints_NoCor_To_EditPoints_Cor(Indice, b_Offset)
		Actualisation_EditPoints()

		' A data set with no fit type gets "linear" and is fitted at once.
		If VAR_InfoProperties(Indice).Analytical_Type = "" Then
			VAR_InfoProperties(Indice).Analytical_Type = "linear"
			GEN_CalculFit_Fit()
		End If
		Exit Sub
Erreur:

		' The error message is suppressed when Navigation.Moteur is True.
		If Navigation.Moteur = False Then
			MsgBox("error: missing or non numeric data")
		End If

		Exit Sub

	End Sub


	''' <summary>
	''' Copies cells First..Last (1-based) of column n when Sens is "col", otherwise of row n, into
	''' X(1..); X(0) is left unused. E.g. n=2, First=3, Last=5 in column mode reads grid column 1,
	''' rows 2..4, into X(1..3).
	''' </summary>
	Sub Read_RowOrCol(ByRef n As Integer, ByRef First As Integer, ByRef Last As Integer, _
		   ByRef X() As String, ByRef Sens As String, ByRef loTable As DataGridView)

		'   Read a Row or a Col function of Screen Sens
		'------------------------------------------------------
		Dim ii As Integer
		Dim loDataGridView As DataGridView

		' With Resume Next a failing cell, such as one whose Value is Nothing, is skipped and its
		' X entry stays Nothing.
		On Error Resume Next

		loDataGridView = loTable

		' X is sized before Last is clamped, so entries past the clamped Last stay Nothing.
		ReDim X(Last - First + 1)


		If Sens = "col" Then
			' Last is ByRef, so clamping it to the row count also changes the caller's value.
			If Last > loDataGridView.Rows.Count Then Last = loDataGridView.Rows.Count
			'   read values into the selection
			'   ------------------------------
			For ii = First To Last
				X(ii - First + 1) = loTable.Item(n - 1, ii - 1).Value.ToString
			Next ii

		Else
			If Last > loDataGridView.Columns.Count Then Last = loDataGridView.Columns.Count
			For ii = First To Last
				X(ii - First + 1) = loTable.Item(ii - 1, n - 1).Value.ToString
			Next ii
		End If

		loDataGridView = Nothing

	End Sub

	''' <summary>
	''' Selects the whole text of a TextBox or a NumericUpDown; other controls are ignored. For the
	''' NumericUpDown the length comes from Value.ToString, not from the displayed text.
	''' </summary>
	Public Sub SelectAllText(ByRef loCtrl As Control)
		If TypeOf loCtrl Is TextBox Then
			Dim loTextBox As TextBox = CType(loCtrl, TextBox)
			'   Select all text of the ctrl
			'--------------------------------
			With loTextBox
				.Select(0, Len(.Text))
			End With
		End If
		If TypeOf loCtrl Is NumericUpDown Then
			Dim loNumericUpDown As NumericUpDown = CType(loCtrl, NumericUpDown)
			'   Select all text of the ctrl
			'--------------------------------
			With loNumericUpDown
				.Select(0, Len(.Value.ToString))
			End With
		End If

	End Sub

	''' <summary>
	''' Returns the local time in seconds since the OLE Automation base date: ToOADate gives days,
	''' multiplied by 86400, so one day later adds 86400.
	''' </summary>
	Public Function SystemTime_SI() As Double

		Dim mySystemTime As SystemTime

		On Error Resume Next

		Call GetSystemTime(mySystemTime)
		SystemTime_SI = Now.ToOADate * 24.0# * 3600.0#

	End Function


	''' <summary>
	''' Formats the time as H:M:S:ms without zero padding, e.g. "9:5:3:42". Hours, minutes and
	''' seconds come from Now; the milliseconds come from the SystemTime structure filled by
	''' GetSystemTime.
	''' </summary>
	Public Function TimeToMillisecond() As String

		On Error Resume Next

		Dim mySystemTime As SystemTime

		Call GetSystemTime(mySystemTime)
		TimeToMillisecond = CStr(Hour(Now)) & ":" & CStr(Minute(Now)) & ":" & CStr(Second(Now)) & ":" & CStr(mySystemTime.wMilliseconds)

	End Function

	''' <summary>
	''' Returns the rightmost run of digits in name as an integer, reading right to left. Non-digits
	''' are skipped until a digit is found (wasint False); each digit then adds i times its value,
	''' with i growing tenfold, until the next non-digit ends the run. E.g. "txt12" gives 2 + 10*1 =
	''' 12 and "ab3c" gives 3; an empty string, or one with no digits, gives 0.
	''' </summary>
	Private Function parseInt(ByVal name As String, Optional ByVal wasint As Boolean = False, Optional ByVal i As Integer = 1) As Integer

		If name = "" Then
			parseInt = 0
			Exit Function
		End If

		Dim rightmostvalue As Integer = False

		Dim rightmostDigit As String = name.Substring(name.Length - 1, 1)

		If False = Integer.TryParse(rightmostDigit, rightmostvalue) Then
			If wasint = False Then
				parseInt = parseInt(name.Substring(0, name.Length - 1), False, 1)
				Exit Function
			End If
		Else
			Integer.Parse(rightmostDigit, rightmostvalue)

			parseInt = i * rightmostvalue + parseInt(name.Substring(0, name.Length - 1), True, i * 10)
			Exit Function
		End If

		' Reached only for a non-digit after the run, where TryParse has set rightmostvalue to 0,
		' so the sum ends there.
		parseInt = rightmostvalue

	End Function


	'Returns an array from Controls starting with prefix Aname and followed by 
	'an integer value (ex:  txtTemperature0, txtTemperature1, and so on)
	Public Function InitArray_old(ByVal Ctrl As Control, ByVal Aname As String) As Object()

		Dim i As Integer = 0
		Dim TextL As Control

		' Gathers every matching control in the tree through InitArrayRec, then sizes the array by
		' the largest number parseInt reads from their names. Each control lands at its own index;
		' unused indices stay Nothing, and a repeated number keeps the last control found.
		Dim li As New List(Of Control)
		Dim maxIndex As Integer = 0
		For Each TextL In InitArrayRec(li, Ctrl, Aname)
			i = parseInt(TextL.Name)
			If i > maxIndex Then
				maxIndex = i
			End If
		Next

		Dim _Array(maxIndex) As Object
		For Each TextL In li
			i = parseInt(TextL.Name)
			_Array(i) = TextL
		Next

		Return _Array

	End Function

	''' <summary>
	''' Depth-first walk that adds Parent, then every descendant, whose name starts with Aname
	''' (case-sensitive) followed by a digit. A name no longer than Aname makes Substring or Chars
	''' throw, and the empty Catch turns that into a skip; the children are still visited.
	''' </summary>
	Private Function InitArrayRec(ByRef Li As List(Of Control), ByVal Parent As Control, ByVal Aname As String) As List(Of Control)
		If Parent Is Nothing Then
			Return Li
		End If

		Try
			If Parent.Name.Substring(0, Aname.Length).Equals(Aname) And loIsNumeric(CStr(Parent.Name.Chars(Aname.Length))) Then
				Li.Add(Parent)
			End If
		Catch ex As Exception
		End Try

		For Each c As Control In Parent.Controls
			InitArrayRec(Li, c, Aname)
		Next
		Return Li
	End Function

	'Returns an array from Controls starting with prefix Aname and followed by
	'an integer value (ex:  txtTemperature0, txtTemperature1, and so on)
	Public Function InitArrayTestRec(ByVal Ctrl As Control, ByVal Aname As String) As Object()
		' Method one : Controls of war array width >= Array width of VAR
		'---------------------------------------------------------------
		Dim i As Integer = 0
		' Looks at the direct children of Ctrl and, below controls whose type name is exactly
		' GroupBox or Panel, down to four levels; Ctrl itself is not tested. A matching control is
		' stored at index CInt of the text after Aname, and a suffix CInt cannot convert is
		' skipped by the empty Catch.
		Dim MaxArrayWidth As Integer = 0
		Dim VarArray() As Object

		For Each Labelc As Control In Ctrl.Controls
			If Labelc.GetType().Name.Equals("GroupBox") Or Labelc.GetType().Name.Equals("Panel") Then
				For Each Label As Control In Labelc.Controls

					If Label.GetType().Name.Equals("GroupBox") Or Label.GetType().Name.Equals("Panel") Then
						For Each lblL As Control In Label.Controls
							If lblL.GetType().Name.Equals("GroupBox") Or lblL.GetType().Name.Equals("Panel") Then
								For Each o_iL As Control In lblL.Controls
									If o_iL.Name.Length >= Aname.Length Then
										If o_iL.Name.Substring(0, Aname.Length).Equals(Aname) Then
											Try
												i = CInt(o_iL.Name.Substring(Aname.Length, Len(o_iL.Name) - Aname.Length))
												' The array grows with ReDim Preserve only when a
												' larger index appears; e.g. indices 2 then 5 give
												' length 6, and lower indices fit the existing
												' array.
												If i >= MaxArrayWidth Then
													ReDim Preserve VarArray(i)
													MaxArrayWidth = i
													VarArray(i) = o_iL
												Else
													VarArray(i) = o_iL
												End If
											Catch ex As Exception
											End Try
										End If
									End If
								Next

							End If

							If lblL.Name.Length >= Aname.Length Then
								If lblL.Name.Substring(0, Aname.Length).Equals(Aname) Then
									Try
										i = CInt(lblL.Name.Substring(Aname.Length, Len(lblL.Name) - Aname.Length))
										If i >= MaxArrayWidth Then
											ReDim Preserve VarArray(i)
											MaxArrayWidth = i
											VarArray(i) = lblL
										Else
											VarArray(i) = lblL
										End If
									Catch ex As Exception
									End Try


								End If
							End If
						Next

					End If

					If Label.Name.Length >= Aname.Length Then
						If Label.Name.Substring(0, Aname.Length).Equals(Aname) Then
							Try
								i = CInt(Label.Name.Substring(Aname.Length, Len(Label.Name) - Aname.Length))
								If i >= MaxArrayWidth Then
									ReDim Preserve VarArray(i)
									MaxArrayWidth = i
									VarArray(i) = Label
								Else
									VarArray(i) = Label
								End If
							Catch ex As Exception
							End Try

						End If
					End If

				Next

			End If

			If Labelc.Name.Length >= Aname.Length Then
				If Labelc.Name.Substring(0, Aname.Length).Equals(Aname) Then
					Try
						i = CInt(Labelc.Name.Substring(Aname.Length, Len(Labelc.Name) - Aname.Length))
						If i >= MaxArrayWidth Then
							ReDim Preserve VarArray(i)
							MaxArrayWidth = i
							VarArray(i) = Labelc
						Else
							VarArray(i) = Labelc
						End If
					Catch ex As Exception
					End Try
				End If
			End If

		Next
		' Returns Nothing when no control matched, since the array is then never allocated.
		Return VarArray
	End Function

End Module
