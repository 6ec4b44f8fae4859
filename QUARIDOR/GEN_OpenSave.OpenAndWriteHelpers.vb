' Reads and writes the values of a Quaridor project file and drives the opening of a project.
' Save_Vect_As_String turns an array into one space-separated line, and loWriteLine appends that
' line to GEN_Info.SaveStringFile as three quoted fields. The two Open_Vect routines fetch a
' tagged line through GetData_Balise and split it back into an array. Ouverture checks the file,
' then runs the steps that load and set up the project in a fixed order. Text comparison mode
' makes string tests case-insensitive, including the "Color [empty]" check and InStr.
Option Compare Text

Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports QUARIDOR.QuaridorCore
Imports QUARIDOR.GEN_Definitions

Partial Module GEN_OpenSave

   ''' <summary>
   ''' Fills Vect from the space-separated text stored under loBalise, and leaves Vect untouched
   ''' when that text is empty. If the first token is not numeric, Vect is still resized but keeps
   ''' its default zeros.
   ''' </summary>
   Public Sub Open_Vect_Int_As_String(ByRef Vect() As Integer, ByRef loBalise As String)
      Dim loData(0) As String
      Dim i As Integer


      GetData_Balise(loBalise, loData(0), vbNullString)

      If loData(0) = vbNullString Then
         Exit Sub
      Else
         ' Each single space separates two tokens, so "3 7 12" becomes three entries with indexes
         ' 0 to 2.
         loData = Split(loData(0), " ", , vbTextCompare)
         ReDim Vect(UBound(loData))

         If loIsNumeric(loData(0)) Then
            For i = LBound(loData) To UBound(loData)
               Vect(i) = CInt(loData(i))
            Next
         End If
      End If
   End Sub

   ''' <summary>
   ''' Reads back what Save_Vect_As_String wrote: "1.5 2" gives the Doubles 1.5 and 2.
   ''' </summary>
   Public Sub Open_Vect_Obj_As_String(ByRef Vect As Object, ByRef loBalise As String)
      Dim loData(0) As String
      Dim i As Integer
      Dim d As Double

      GetData_Balise(loBalise, loData(0), vbNullString)

      If loData(0) = vbNullString Then
         Exit Sub
      Else
         loData = Split(loData(0), " ", , vbTextCompare)
         ReDim Vect(UBound(loData))

         ' The first token decides the whole list: all Doubles if it is numeric, otherwise all
         ' strings. Numbers are saved in the invariant culture; a file saved before that holds
         ' them in the culture of its machine, which is read as before.
         If loIsNumeric(loData(0)) Then
            For i = LBound(loData) To UBound(loData)
               ' "1,5" fails the invariant parse because thousands separators are not allowed, and
               ' then goes through the current culture. Text that neither culture accepts throws.
               If Not Double.TryParse(loData(i), NumberStyles.Float, CultureInfo.InvariantCulture, d) Then d = Double.Parse(loData(i))
               Vect(i) = d
            Next
         Else
            For i = LBound(loData) To UBound(loData)
               Vect(i) = loData(i)
            Next
         End If
      End If
   End Sub

   ''' <summary>
   ''' Loads the project named in GEN_Info. The project flags are set first, so the later steps see
   ''' that an opening is under way.
   ''' </summary>
   Public Sub Ouverture()
      Dim Tmr As Stopwatch = Stopwatch.StartNew
      Navigation.Flag_Stop = False
      Navigation.Flag_OpeningProject = True
      FindCategorie(succes)

      '-----------------------------------------------
      '  VERIF CONTENU PROJET
      '-----------------------------------------------
      Dim Tmr0 As TimeSpan = Tmr.Elapsed

      ' The message is skipped when DTB_OpenFile is set, but the error and stop flags are set in
      ' every failed case.
      If succes = False Then
         If Navigation.DTB_OpenFile = False Then
            If GEN_Info.NomProjetShort <> vbNullString Then
               MsgBox(GEN_Info.NomProjetShort & " has moved or is not a valid Quaridor file")
            Else
               MsgBox("File has moved or is not a valid Quaridor file")
            End If
         End If
         Navigation.DTB_ErrorFile = True
         Navigation.Flag_Stop = True
         Navigation.Flag_OpeningProject = False
      Else
         '-----------------------------------------------
         '  VERIF CONTENU PROJET
         '-----------------------------------------------
         GEN_CleanUp_Project()

         Tmr0 = Tmr.Elapsed
         Select_ValeursParDefault()

         Tmr0 = Tmr.Elapsed
         Select_Open()

         Tmr0 = Tmr.Elapsed
         ' The setting is stored as text, with "True" as its default, and is converted to Boolean
         ' when it is assigned.
         Dim AppearanceMode As Boolean = GetSetting(My.Application.Info.Title, "Settings_v8", "AppearanceMode", "True")
         If AppearanceMode Then
            ' Flag_Initialization is set only while the logo form is shown.
            Navigation.Flag_Initialization = True
            With New frmGEN_Logo_Talrivik
               .Show()
               .SendToBack()
            End With
            Navigation.Flag_Initialization = False
         End If

         Tmr0 = Tmr.Elapsed
         Select_Initialisation()
         Tmr0 = Tmr.Elapsed

         ' This runs only after Select_Initialisation, so the menu list reflects the loaded
         ' project.
         frmGEN_Main.UpdateMnuList()

         Navigation.Flag_OpeningProject = False
         Tmr0 = Tmr.Elapsed
      End If
   End Sub

   Public Sub Remise_A_Zero()
      Indice = 0
   End Sub

   ''' <summary>
   ''' Converts every element with the invariant culture, so 1.5 is written as "1.5" on any machine.
   ''' The indexes assume a zero-based array.
   ''' </summary>
   Public Sub Save_Vect_As_String(ByRef Vect As Object, ByRef loBalise As String)
      Dim i As Integer
      Dim loTempData(UBound(Vect)) As String


      For i = LBound(Vect) To UBound(Vect)
         loTempData(i) = Convert.ToString(Vect(i), CultureInfo.InvariantCulture)
      Next i

      loWriteLine(1, loBalise, Join(loTempData, " "), "")
   End Sub


   ''' <summary>
   ''' Appends one line of the form "tag","data","comment". A Nothing data value gives an empty
   ''' middle field, and a Nothing comment is replaced by "", which the caller sees because loC is
   ''' ByRef.
   ''' </summary>
   Public Sub loWriteLine(ByRef num As Integer,
                          ByRef loBalise As Object,
                          ByRef loData As Object,
                          ByRef loC As String)
      Dim Rtn As String
      Dim Str As String

      Rtn = Convert.ToString(loBalise, CultureInfo.InvariantCulture)

      If IsNothing(loC) Then
         loC = ""
      End If

      If IsNothing(loData) Then
         GEN_Info.SaveStringFile.Append(Chr(34) & Rtn & Chr(34) & "," _
                                        & Chr(34) & Chr(34) & "," _
                                        & Chr(34) & loC & Chr(34) & vbCrLf)

      Else
         Str = Convert.ToString(loData, CultureInfo.InvariantCulture)
         GEN_Info.SaveStringFile.Append(Chr(34) & Rtn & Chr(34) & "," _
                                        & Chr(34) & Str & Chr(34) & "," _
                                        & Chr(34) & loC & Chr(34) & vbCrLf)

      End If

   End Sub

   ''' <summary>
   ''' Parses text in the form Color.ToString produces, such as "Color [Red]". Black is returned for
   ''' empty text, text not starting with "color", "Color [empty]", or text without brackets.
   ''' </summary>
   Private Function strToColor(col As String) As Color
      strToColor = Color.Black
      If col = vbNullString Then Exit Function
      If Not col.StartsWith("color", StringComparison.OrdinalIgnoreCase) Then Exit Function
      If col = "Color [empty]" Then Exit Function

      ' The lazy match takes the text inside the first pair of brackets.
      Dim m = New Regex("\[(.+?)]").Match(col)
      If Not m.Success Then Exit Function

      Dim name = m.Groups(1).Value

      If InStr(col, "A=") Then
         Try
            Dim c = New Regex("A=(\d+).*?R=(\d+).*?G=(\d+).*?B=(\d+)", RegexOptions.IgnoreCase).Match(name)
            If c.Success Then

               Dim R = Integer.Parse(c.Groups(1).Value)
               Dim G = Integer.Parse(c.Groups(2).Value)
               Dim B = Integer.Parse(c.Groups(3).Value)
               Dim A = Integer.Parse(c.Groups(4).Value)

               ' A component above 255 ends the function, which then returns black.
               If R > 255 OrElse G > 255 OrElse B > 255 OrElse A > 255 Then Exit Function

               Return Color.FromArgb(R, G, B, A)

            End If
         Catch ex As Exception

         End Try

      End If

      Try
         Return Color.FromName(name.ToString)
      Catch
         Return strToColor
      End Try

   End Function

   ''' <summary>
   ''' Removes each listed character: "My File?.txt" becomes "MyFile.txt". Dots are kept, so an
   ''' extension survives.
   ''' </summary>
   Public Sub CleanNameFileNameForForbiddenChar(ByRef FileName As String)
      Dim tmpString As String = FileName
      tmpString = Replace(tmpString, "/", "")
      tmpString = Replace(tmpString, "\", "")
      tmpString = Replace(tmpString, "|", "")
      tmpString = Replace(tmpString, "<", "")
      tmpString = Replace(tmpString, ">", "")
      tmpString = Replace(tmpString, "?", "")
      tmpString = Replace(tmpString, "!", "")
      tmpString = Replace(tmpString, " ", "")
      tmpString = Replace(tmpString, "*", "")
      tmpString = Replace(tmpString, "&", "")
      tmpString = Replace(tmpString, "%", "")
      tmpString = Replace(tmpString, "$", "")
      tmpString = Replace(tmpString, vbLf, "")
      tmpString = Replace(tmpString, vbCr, "")
      FileName = tmpString
   End Sub


End Module
