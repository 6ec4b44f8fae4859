' Writes four records (a fluid, a set of graph annotations, a hyperbolic fit and an import-file
' layout) as key and value lines, through loWriteLine on file number 1. Each sub takes a record
' and a prefix, balise. It first passes balise alone with an empty value, then passes one line per
' field, keyed as balise, a dot and a field label. The module-level a, b and c are reset to
' vbNullString on entry, so c carries an empty string into every call. The order of the calls
' fixes the order of the lines.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module GEN_OpenSave

	''' <summary>
	''' Passes the fluid's name, type flags and calculation choices, then its viscosity, density,
	''' compressibility, temperature and pressure in SI, F and U variants; with balise "F1" the
	''' second call's key is "F1.Name".
	''' </summary>
	Public Sub GENSave_Fluid(ByRef Fluid As GEN_Definitions.Fluid_Def, ByRef balise As String)

		'------------------------------------------------------------------------------------------
		'SUBROUTINE: GENSave_Fluid
		'
		'------------------------------------------------------------------------------------------

		Const NumFichier As Short = 1

		a = vbNullString
		b = vbNullString
		' c has to be empty before the header call below, because it is both the header's value
		' and the trailing argument of every call in this sub.
		c = vbNullString

		loWriteLine(NumFichier, balise, c, c)

		loWriteLine(NumFichier, balise & ".Name", Fluid.Name, c)

		loWriteLine(NumFichier, balise & ".type_Fluid", Fluid.Type_Fluid, c)

		loWriteLine(NumFichier, balise & ".type_Liquid", Fluid.Type_Liquid, c)

		loWriteLine(NumFichier, balise & ".type_Gas", Fluid.Type_Gas, c)

		loWriteLine(NumFichier, balise & ".Gas_PVT", Fluid.Gas_PVT, c)

		loWriteLine(NumFichier, balise & ".CalcViscosity", Fluid.CalcViscosity, c)

		loWriteLine(NumFichier, balise & ".CalcDensity", Fluid.CalcDensity, c)

		loWriteLine(NumFichier, balise & ".CalcCompressibility", Fluid.CalcCompressibility, c)

		loWriteLine(NumFichier, balise & ".Viscosity_F", Fluid.Viscosity_F, c)

		loWriteLine(NumFichier, balise & ".Density_F", Fluid.Density_F, c)

		loWriteLine(NumFichier, balise & ".Compressibility_F", Fluid.Compressibility_F, c)

		loWriteLine(NumFichier, balise & ".Compressibility_Factor", Fluid.Compressibility_Factor, c)

		loWriteLine(NumFichier, balise & ".Compressibility_Factor_F", Fluid.Compressibility_Factor_F, c)

		loWriteLine(NumFichier, balise & ".Viscosity_SI", Fluid.Viscosity_SI, c)

		loWriteLine(NumFichier, balise & ".Density_SI", Fluid.Density_SI, c)

		loWriteLine(NumFichier, balise & ".Compressibility_SI", Fluid.Compressibility_SI, c)

		loWriteLine(NumFichier, balise & ".Viscosity_U", Fluid.Viscosity_U, c)

		loWriteLine(NumFichier, balise & ".Density_U", Fluid.Density_U, c)

		loWriteLine(NumFichier, balise & ".Compressibility_U", Fluid.Compressibility_U, c)

		loWriteLine(NumFichier, balise & ".Viscosity_Average_SI", Fluid.Viscosity_Average_SI, c)

		loWriteLine(NumFichier, balise & ".Viscosity_Average_F", Fluid.Viscosity_Average_F, c)

		loWriteLine(NumFichier, balise & ".Viscosity_Average_U", Fluid.Viscosity_Average_U, c)

		' The labels density_Average and temperature are lowercase, while the fields are
		' Density_Average and Temperature; the key text is what gets passed, so changing the
		' spelling of a label changes the key that is emitted.
		loWriteLine(NumFichier, balise & ".density_Average_SI", Fluid.Density_Average_SI, c)

		loWriteLine(NumFichier, balise & ".density_Average_F", Fluid.Density_Average_F, c)

		loWriteLine(NumFichier, balise & ".density_Average_U", Fluid.Density_Average_U, c)

		loWriteLine(NumFichier, balise & ".temperature_SI", Fluid.Temperature_SI, c)

		loWriteLine(NumFichier, balise & ".temperature_F", Fluid.Temperature_F, c)

		loWriteLine(NumFichier, balise & ".temperature_U", Fluid.Temperature_U, c)

		loWriteLine(NumFichier, balise & ".Pressure_SI", Fluid.Pressure_SI, c)

		loWriteLine(NumFichier, balise & ".Pressure_F", Fluid.Pressure_F, c)

		loWriteLine(NumFichier, balise & ".Pressure_U", Fluid.Pressure_U, c)

	End Sub

	Public Sub GENSave_GraphAnnotation(ByRef Anot As GEN_Definitions.Graph_Anot_def, ByRef balise As String)

		'------------------------------------------------------------------------------------------
		'SUBROUTINE: GENSave_GraphAnnotation
		'
		'------------------------------------------------------------------------------------------

		Const NumFichier As Short = 1

		a = vbNullString
		b = vbNullString
		c = vbNullString

		loWriteLine(NumFichier, balise, c, c)

		' The count goes out before any entries, and it goes out even when it is zero.
		loWriteLine(NumFichier, balise & ".Nb", Anot.Nb, c)

		'Sauvegarde des déterminations des annotations
		If Anot.Nb > 0 Then

			loWriteLine(NumFichier, balise & ".Indice", Anot.Indice, c)

			Dim i As Short      'Compteur

			' The loop is 1-based, so Ipt, X_SI and Text must each accept index Nb; with Nb = 2
			' and balise "G" the keys run G.Ipt1, G.X_SI1, G.Text1, G.Ipt2, G.X_SI2, G.Text2,
			' while Nb of zero or less leaves only the header and .Nb, with no .Indice.
			For i = 1 To Anot.Nb

				loWriteLine(NumFichier, balise & ".Ipt" & i, Anot.Ipt(i), c)

				loWriteLine(NumFichier, balise & ".X_SI" & i, Anot.X_SI(i), c)

				loWriteLine(NumFichier, balise & ".Text" & i, Anot.Text(i), c)

			Next i

		End If

	End Sub

	Public Sub GENSave_HyperbolicFit(ByRef HyperbolicFit As GEN_Definitions.HyperbolicFit_Def, ByRef balise As String)

		'------------------------------------------------------------------------------------------
		'SUBROUTINE: GENSave_HyperbolicFit
		'
		'------------------------------------------------------------------------------------------

		Const NumFichier As Short = 1

		a = vbNullString
		b = vbNullString
		c = vbNullString

		loWriteLine(NumFichier, balise, c, c)


		' Each of a, b, c and Alpha is passed as four lines, SI, F, Initial_F and Final_F in that
		' order; HyperbolicFit.c_SI is a field of the record and has nothing to do with the
		' module-level c.
		loWriteLine(NumFichier, balise & ".a_SI", HyperbolicFit.a_SI, c)

		loWriteLine(NumFichier, balise & ".a_F", HyperbolicFit.a_F, c)

		loWriteLine(NumFichier, balise & ".a_Initial_F", HyperbolicFit.a_Initial_F, c)

		loWriteLine(NumFichier, balise & ".a_Final_F", HyperbolicFit.a_Final_F, c)


		loWriteLine(NumFichier, balise & ".b_SI", HyperbolicFit.b_SI, c)

		loWriteLine(NumFichier, balise & ".b_F", HyperbolicFit.b_F, c)

		loWriteLine(NumFichier, balise & ".b_Initial_F", HyperbolicFit.b_Initial_F, c)

		loWriteLine(NumFichier, balise & ".b_Final_F", HyperbolicFit.b_Final_F, c)


		loWriteLine(NumFichier, balise & ".c_SI", HyperbolicFit.c_SI, c)

		loWriteLine(NumFichier, balise & ".c_F", HyperbolicFit.c_F, c)

		loWriteLine(NumFichier, balise & ".c_Initial_F", HyperbolicFit.c_Initial_F, c)

		loWriteLine(NumFichier, balise & ".c_Final_F", HyperbolicFit.c_Final_F, c)


		loWriteLine(NumFichier, balise & ".Alpha_SI", HyperbolicFit.Alpha_SI, c)

		loWriteLine(NumFichier, balise & ".Alpha_F", HyperbolicFit.Alpha_F, c)

		loWriteLine(NumFichier, balise & ".Alpha_Initial_F", HyperbolicFit.Alpha_Initial_F, c)

		loWriteLine(NumFichier, balise & ".Alpha_Final_F", HyperbolicFit.Alpha_Final_F, c)

	End Sub

	Public Sub GENSave_Import_File(ByRef Var As GEN_Definitions.Import_File_def, ByRef balise As String)

		'------------------------------------------------------------------------------------------
		'SUBROUTINE: GENSave_Import_File
		'
		'------------------------------------------------------------------------------------------
		Const NumFichier As Short = 1

		a = vbNullString
		b = vbNullString
		c = vbNullString

		loWriteLine(NumFichier, balise, c, c) 'Sauvegarde des variables

		With Var.Datapoints_Renamed

			' The Datapoints_Renamed fields are keyed directly under balise with no sub-prefix
			' (for example "I.FirstRow"), so they share one key space with the Var fields below,
			' and their labels must stay distinct from those.
			loWriteLine(NumFichier, balise & ".FirstRow", .FirstRow, c)
			loWriteLine(NumFichier, balise & ".LastRow", .LastRow, c)
			loWriteLine(NumFichier, balise & ".UnitX", .UnitX, c)
			loWriteLine(NumFichier, balise & ".Format_X", .Format_X, c)
			loWriteLine(NumFichier, balise & ".ColX", .ColX, c)
			loWriteLine(NumFichier, balise & ".UnitX_type", .UnitX_type, c)

		End With


		' These four values come from Var itself and follow the datapoints lines.
		loWriteLine(NumFichier, balise & ".NumColAnot", Var.NumColAnot, c)
		loWriteLine(NumFichier, balise & ".NumRowName", Var.NumRowName, c)
		loWriteLine(NumFichier, balise & ".NumRowUnit", Var.NumRowUnit, c)
		loWriteLine(NumFichier, balise & ".YColSelNb", Var.YColSelNb, c)

	End Sub

End Module
