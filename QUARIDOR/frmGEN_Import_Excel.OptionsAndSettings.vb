' Converts an Excel-style cell reference into zero-based row and column numbers, and manages the
' option controls of the Excel import form. The manual-selection checkbox and the CoreLabCentri
' checkbox switch the module, experiment, flow and fluid selectors between user choice and fixed
' values, and each clears the other. The Open and Save checkboxes share one handler so that at
' least one stays checked. SaveSettingsRegistry stores these choices under the "Settings_v8"
' section, and the CoreLabCentri handler reads the manual-selection choice back from it. Setting
' Checked in code raises the matching handler again, so these handlers call into each other.
Imports System.Text.RegularExpressions

Partial Public Class frmGEN_Import_Excel
    Inherits System.Windows.Forms.Form

#Region "Subs Excel Functions"
    'Rather than replace the byte returned lx and ly with these basic functions,
    'it was decided to let the functions return a value for the row instead.
    'Since the # cannot be resolved within the function, it returns -1 instead
    ''' <summary>
    ''' This function can find x & y locations from the RangeString
    ''' </summary>
    ''' <param name="read"></param>
    ''' <param name="Line"></param>
    ''' <param name="Column"></param>
    ''' <remarks>
    '''http://www.developerfusion.com/code/6697/a-range-to-cell-reference-function/
    ''' This function takes excel like ranges and converts then into Line & column references 
    ''' </remarks>
    Public Sub GetLocationInExcelSheet(ByVal read As String, ByRef Line As Integer, ByRef Column As Integer)

        Dim source = read
        ' The first run of digits is the row, so "B12" gives 12.
        Dim i As Integer = CInt(Regex.Match(source, "\d+").Value) 'Use this to get the numbers only.
        ' Removes every occurrence of the row's digits, leaving the column letters of a single
        ' reference such as "B12".
        Dim newString As String = Replace(source, i.ToString, "", 1, -1, CompareMethod.Text)
        newString = Replace(newString, ":", "", 1, -1, CompareMethod.Text)
        ' Upper-casing lets lower-case letters map against 'A' the same way as capitals.
        newString = newString.ToUpperInvariant
        Dim iColumn As Integer = 0
        Dim iChar As Char = "A"c
        Dim iBase As Integer = Convert.ToInt32(iChar)
        ' Reads the letters in base 26 with A=1 and no zero digit: "AA" gives 0*26+1=1, then
        ' 1*26+1=27.
        For p As Integer = 0 To newString.Length - 1
            iColumn *= 26
            iChar = newString(p)
            iColumn += Convert.ToInt32(iChar) - iBase + 1
        Next p
        Line = i - 1
        Column = iColumn - 1

    End Sub

#End Region
    ''' <summary>
    ''' Enables the selectors only when manual selection is on.
    ''' </summary>
    Public Sub chkSelectExperimentTypeManually_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelectExperimentTypeManually.CheckedChanged
        If chkSelectExperimentTypeManually.Checked Then
            lblSelectModule.Enabled = True
            lblSelectExpType.Enabled = True
            lblSelectFlowType.Enabled = True
            lblFluidNames.Enabled = True
            cboSelectModule.Enabled = True
            cboSelectExpType.Enabled = True
            cboSelectFlowType.Enabled = True
            ComboBoxRefFluidType.Enabled = True
            ComboBoxNonRefFluidType.Enabled = True
            ' Clearing CoreLabCentri raises its handler, so the two modes stay mutually exclusive.
            CheckBoxCoreLabCentri.Checked = False
        Else
            lblSelectModule.Enabled = False
            lblSelectExpType.Enabled = False
            lblSelectFlowType.Enabled = False
            lblFluidNames.Enabled = False
            cboSelectModule.Enabled = False
            cboSelectExpType.Enabled = False
            cboSelectFlowType.Enabled = False
            ComboBoxRefFluidType.Enabled = False
            ComboBoxNonRefFluidType.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' Both checkboxes share this handler. If the user clears the last checked one, Save is turned
    ''' back on. That raises this handler again, which then does nothing because Save is checked.
    ''' </summary>
    Private Sub chkOpenQUARIDORFile_CheckedChanged(sender As Object, e As EventArgs) Handles chkSaveQUARIDORFile.CheckedChanged, chkOpenQUARIDORFile.CheckedChanged
        If chkOpenQUARIDORFile.Checked = False And chkSaveQUARIDORFile.Checked = False Then
            chkSaveQUARIDORFile.Checked = True
        End If
    End Sub
    ''' <summary>
    ''' Combo boxes are stored as their SelectedIndex (-1 when nothing is selected), and checkboxes
    ''' as "True" or "False". This is the text that GetSetting later turns back into a Boolean.
    ''' </summary>
    Private Sub SaveSettingsRegistry()
        SaveSetting(My.Application.Info.Title, "Settings_v8", "ImportExcel_SelectModule", cboSelectModule.SelectedIndex.ToString)
        SaveSetting(My.Application.Info.Title, "Settings_v8", "ImportExcel_SelectExpType", cboSelectExpType.SelectedIndex.ToString)
        SaveSetting(My.Application.Info.Title, "Settings_v8", "ImportExcel_SelectFlowType", cboSelectFlowType.SelectedIndex.ToString)
        SaveSetting(My.Application.Info.Title, "Settings_v8", "ImportExcel_SelectRefFluid", ComboBoxRefFluidType.SelectedIndex.ToString)
        SaveSetting(My.Application.Info.Title, "Settings_v8", "ImportExcel_SelectNonRefFluid", ComboBoxNonRefFluidType.SelectedIndex.ToString)
        SaveSetting(My.Application.Info.Title, "Settings_v8", "ImportExcel_SaveLogFile", chkSaveLogFile.Checked.ToString)
        SaveSetting(My.Application.Info.Title, "Settings_v8", "ImportExcel_SaveQuaridorFile", chkSaveQUARIDORFile.Checked.ToString)
        SaveSetting(My.Application.Info.Title, "Settings_v8", "ImportExcel_OpenQuaridorFile", chkOpenQUARIDORFile.Checked.ToString)
        SaveSetting(My.Application.Info.Title, "Settings_v8", "ImportExcel_SelectManually", chkSelectExperimentTypeManually.Checked.ToString)
        SaveSetting(My.Application.Info.Title, "Settings_v8", "CheckBoxCoreLabCentri", CheckBoxCoreLabCentri.Checked.ToString)

    End Sub

    Private Sub CheckBoxCoreLabCentri_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxCoreLabCentri.CheckedChanged

        ' Older versions refuse the option and force the box back to unchecked.
        If GEN_Defaut.GEN_Info.Control_version < 2024 Then
            ' Flag_ActualiseFrames guards against re-entry. Setting Checked to False below raises
            ' this handler again, and the nested call sees the flag set, so the message is shown
            ' only once. The flag is cleared afterwards.
            If GEN_Defaut.Navigation.Flag_ActualiseFrames = False Then
                GEN_Defaut.Navigation.Flag_ActualiseFrames = True
                MessageBox.Show("Option only available in QUARIDOR 2024 or more recent." & vbNewLine & "Contact us to update QUARIDOR.")
                CheckBoxCoreLabCentri.Checked = False
            Else
                CheckBoxCoreLabCentri.Checked = False

            End If
            GEN_Defaut.Navigation.Flag_ActualiseFrames = False
        Else

            If CheckBoxCoreLabCentri.Checked Then
                lblSelectModule.Enabled = False
                lblSelectExpType.Enabled = False
                lblSelectFlowType.Enabled = False
                lblFluidNames.Enabled = False
                cboSelectModule.Enabled = False
                cboSelectExpType.Enabled = False
                cboSelectFlowType.Enabled = False
                ComboBoxRefFluidType.Enabled = False
                ComboBoxNonRefFluidType.Enabled = False
                ' Fixed selector indices used whenever CoreLabCentri is on.
                cboSelectModule.SelectedIndex = 0
                cboSelectExpType.SelectedIndex = 2
                cboSelectFlowType.SelectedIndex = 2
                ComboBoxRefFluidType.SelectedIndex = 0
                ComboBoxNonRefFluidType.SelectedIndex = 0
                ' The template path is cleared and locked, and manual selection is turned off and
                ' disabled, while CoreLabCentri is on.
                txtTemplateFilePath.Text = ""
                txtTemplateFilePath.Enabled = False
                btnBrowseTemplate.Enabled = False
                chkSelectExperimentTypeManually.Enabled = False
                chkSelectExperimentTypeManually.Checked = False
                ' If Save is also off, clearing Open makes chkOpenQUARIDORFile_CheckedChanged turn
                ' Save on.
                chkOpenQUARIDORFile.Checked = False
            Else
                txtTemplateFilePath.Enabled = True
                btnBrowseTemplate.Enabled = True
                ' Restores the manual-selection choice saved by SaveSettingsRegistry. It defaults
                ' to True when nothing is stored, and it re-runs that checkbox's handler.
                chkSelectExperimentTypeManually.Checked = GetSetting(My.Application.Info.Title, "Settings_v8", "ImportExcel_SelectManually", True)
                chkSelectExperimentTypeManually.Enabled = True
            End If
        End If

    End Sub

End Class
