' Reads and writes the DarcyCap sections of a project file through the shared DAQ and general
' routines, in a fixed order: DAQ settings, channels, LEDs, graph annotations, then ASCII import
' settings. Both routines use On Error GoTo, so the first error skips every later section and is
' reported by its error number.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports System.CodeDom.Compiler


Module DarcyCap_OpenSave

    Public Sub DarcyCap_Open_Open()

On Error GoTo ErreurSub

        DAQ_OpenSave.DAQopen_DAQ()
        ' A missing subcategory is replaced by "" after the DAQ section is read and before the
        ' channels are read.
        If IsNothing(GEN_Info.SousCategorie) Then GEN_Info.SousCategorie = ""
        DAQ_OpenSave.DAQopen_Channel(Channel, "Channel")

        'openallpanels
        DAQ_OpenSave.DAQopen_LED()
        GEN_OpenSave.GENOpen_GraphAnnotation(Anot, "Anot")

        GEN_OpenSave.GENOpen_Import_File(Import_Ascii, "Import_Ascii") 'fonctionne en liaison avec ecran GEN_Input.frmGEN_Input_Tableau

        ' File number 1 is closed both on success and on the error path.
        FileClose(1)
        Exit Sub

ErreurSub:
        ' 32755 shows no message; 53 is file not found; 13, a type mismatch, is reported as a
        ' non-QUARIDOR file.
        Select Case Err.Number
            'the file could not be opened
            Case 32755
            Case 53
                MsgBox("impossible to open file: " & GEN_Info.NomProjetShort)
            Case 13
                MsgBox("file is not a QUARIDOR file")
            Case Else
                MsgBox("error opening file:  " & GEN_Info.NomProjetShort)
        End Select
        FileClose(1)

    End Sub

    Public Sub DarcyCap_Save_Save()

        Dim SectionName As String = ""
        Dim i As Integer = 0
On Error GoTo ErreurSave

        'savepanels
        DAQ_OpenSave.DAQSave_DAQ()
        SectionName = "Channel"
        DAQ_OpenSave.DAQSave_Channel(Channel, SectionName)
        DAQ_OpenSave.DAQSave_LED()

        ' The annotation section is written only when at least one annotation exists.
        If Anot.Nb > 0 Then
            SectionName = "Anot"
            GEN_OpenSave.GENSave_GraphAnnotation(Anot, SectionName)
        End If

        SectionName = "Import_Ascii"
        GEN_OpenSave.GENSave_Import_File(Import_Ascii, SectionName)

        Exit Sub
ErreurSave:
        If IsNothing(GEN_Info.NomProjetShort) Then GEN_Info.NomProjetShort = ""
        ' As on open, error 32755 shows no message.
        Select Case Err.Number
            'the file could not be opened
            Case 32755
            Case 53
                MsgBox("impossible to save file: " & GEN_Info.NomProjetShort)
            Case 13
                MsgBox("file is not a QUARIDOR file")
            Case Else
                MsgBox("cannot save file: " & GEN_Info.NomProjetShort)
        End Select

    End Sub

End Module
