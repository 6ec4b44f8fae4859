' Writes two result structures out as tagged lines. Each routine resets the module's text buffers,
' then passes loWriteLine a header key equal to the caller's tag. After that comes one key per
' field, formed as the tag, a dot and the field name, with that field's value. Both routines share
' the module-level buffers, so each clears them on entry rather than relying on what an earlier
' call left. Option Compare Text makes string comparisons here, such as the empty check on the
' analysis type, ignore case.
Option Compare Text

Imports System.Math

Partial Module GEN_OpenSave
#Region "Variables Gobales"
    ''' <summary>
    ''' Module-level buffers shared by every routine of GEN_OpenSave; the two save routines below
    ''' reset all three on entry, and of the three only TexteSortie is passed on to loWriteLine.
    ''' </summary>
    Dim LigneEnCours As String
    Dim TexteSortie As String
    Dim LigneLue As String
#End Region

#Region "Infos Properties"
    'écriture dans les fichiers de la section InfoProperties
    Public Sub GENSave_InfoProperties(ByRef InfoProperties As GEN_Definitions.InfoProperties, ByRef balise As String)
        ' Clearing the buffers first means the header line below goes out with a null text value,
        ' whatever an earlier save left in TexteSortie.
        LigneEnCours = vbNullString
        LigneLue = vbNullString
        TexteSortie = vbNullString

        ' In Visual Basic, Nothing compares equal to an empty string, so a structure whose
        ' analysis type was never set or is blank produces no output at all, not even the header
        ' line.
        If InfoProperties.Analytical_Type = "" Then
            Exit Sub
        End If

        ' The bare tag is written first, with the freshly emptied TexteSortie as its value; every
        ' field key after it repeats the tag as a prefix, so with balise "Info" the next key is
        ' "Info.Analytical_Type".
        loWriteLine(1, balise, TexteSortie, TexteSortie)
        loWriteLine(1, balise & ".Analytical_Type", InfoProperties.Analytical_Type, TexteSortie)
        loWriteLine(1, balise & ".LargerX_Values_SI", InfoProperties.LargerX_Values_SI, TexteSortie)
        loWriteLine(1, balise & ".LowerX_Values_SI", InfoProperties.LowerX_Values_SI, TexteSortie)
        loWriteLine(1, balise & ".LargerX_Value_F", InfoProperties.LargerX_Value_F, TexteSortie)
        loWriteLine(1, balise & ".LowerX_Value_F", InfoProperties.LowerX_Value_F, TexteSortie)
    End Sub
#End Region
#Region "LogbetaFit"
    ''' <summary>
    ''' Unlike the InfoProperties save, no field is checked first, so the header and every key are
    ''' written on each call, even for a structure that was never filled.
    ''' </summary>
    Public Sub GENSave_LogBetaFit(ByRef LogbetaFit As GEN_Definitions.LogBetaFit_Def, ByRef balise As String)
        LigneEnCours = vbNullString
        LigneLue = vbNullString
        TexteSortie = vbNullString
        loWriteLine(1, balise, TexteSortie, TexteSortie)
        ' Keys follow a fixed order: Threshold, then for each fitted quantity its SI, F,
        ' Initial_F, Final_F, Low, Low_F, Up and Up_F values, eight keys per group. With balise
        ' "Fit", the first group starts at "Fit.beta_SI" and ends at "Fit.beta_Up_F".
        loWriteLine(1, balise & ".Threshold", LogbetaFit.Threshold, TexteSortie)

        loWriteLine(1, balise & ".beta_SI", LogbetaFit.beta_SI, TexteSortie)
        loWriteLine(1, balise & ".beta_F", LogbetaFit.beta_F, TexteSortie)
        loWriteLine(1, balise & ".beta_Initial_F", LogbetaFit.beta_Initial_F, TexteSortie)
        loWriteLine(1, balise & ".beta_Final_F", LogbetaFit.beta_Final_F, TexteSortie)
        loWriteLine(1, balise & ".beta_Low", LogbetaFit.beta_Low, TexteSortie)
        loWriteLine(1, balise & ".beta_Low_F", LogbetaFit.beta_Low_F, TexteSortie)
        loWriteLine(1, balise & ".beta_Up", LogbetaFit.beta_Up, TexteSortie)
        loWriteLine(1, balise & ".beta_Up_F", LogbetaFit.beta_Up_F, TexteSortie)

        loWriteLine(1, balise & ".Pt_SI", LogbetaFit.Pt_SI, TexteSortie)
        loWriteLine(1, balise & ".Pt_F", LogbetaFit.Pt_F, TexteSortie)
        loWriteLine(1, balise & ".Pt_Initial_F", LogbetaFit.Pt_Initial_F, TexteSortie)
        loWriteLine(1, balise & ".Pt_Final_F", LogbetaFit.Pt_Final_F, TexteSortie)
        loWriteLine(1, balise & ".Pt_Low", LogbetaFit.Pt_Low, TexteSortie)
        loWriteLine(1, balise & ".Pt_Low_F", LogbetaFit.Pt_Low_F, TexteSortie)
        loWriteLine(1, balise & ".Pt_Up", LogbetaFit.Pt_Up, TexteSortie)
        loWriteLine(1, balise & ".Pt_Up_F", LogbetaFit.Pt_Up_F, TexteSortie)

        loWriteLine(1, balise & ".PoSmax_SI", LogbetaFit.PoSmax_SI, TexteSortie)
        loWriteLine(1, balise & ".PoSmax_F", LogbetaFit.PoSmax_F, TexteSortie)
        loWriteLine(1, balise & ".PoSmax_Initial_F", LogbetaFit.PoSmax_Initial_F, TexteSortie)
        loWriteLine(1, balise & ".PoSmax_Final_F", LogbetaFit.PoSmax_Final_F, TexteSortie)
        loWriteLine(1, balise & ".PoSmax_Low", LogbetaFit.PoSmax_Low, TexteSortie)
        loWriteLine(1, balise & ".PoSmax_Low_F", LogbetaFit.PoSmax_Low_F, TexteSortie)
        loWriteLine(1, balise & ".PoSmax_Up", LogbetaFit.PoSmax_Up, TexteSortie)
        loWriteLine(1, balise & ".PoSmax_Up_F", LogbetaFit.PoSmax_Up_F, TexteSortie)

        loWriteLine(1, balise & ".PoSmin_SI", LogbetaFit.PoSmin_SI, TexteSortie)
        loWriteLine(1, balise & ".PoSmin_F", LogbetaFit.PoSmin_F, TexteSortie)
        loWriteLine(1, balise & ".PoSmin_Initial_F", LogbetaFit.PoSmin_Initial_F, TexteSortie)
        loWriteLine(1, balise & ".PoSmin_Final_F", LogbetaFit.PoSmin_Final_F, TexteSortie)
        loWriteLine(1, balise & ".PoSmin_Low", LogbetaFit.PoSmin_Low, TexteSortie)
        loWriteLine(1, balise & ".PoSmin_Low_F", LogbetaFit.PoSmin_Low_F, TexteSortie)
        loWriteLine(1, balise & ".PoSmin_Up", LogbetaFit.PoSmin_Up, TexteSortie)
        loWriteLine(1, balise & ".PoSmin_Up_F", LogbetaFit.PoSmin_Up_F, TexteSortie)

        loWriteLine(1, balise & ".Po_SI", LogbetaFit.Po_SI, TexteSortie)
        loWriteLine(1, balise & ".Po_F", LogbetaFit.Po_F, TexteSortie)
        loWriteLine(1, balise & ".Po_Initial_F", LogbetaFit.Po_Initial_F, TexteSortie)
        loWriteLine(1, balise & ".Po_Final_F", LogbetaFit.Po_Final_F, TexteSortie)
        loWriteLine(1, balise & ".Po_Low", LogbetaFit.Po_Low, TexteSortie)
        loWriteLine(1, balise & ".Po_Low_F", LogbetaFit.Po_Low_F, TexteSortie)
        loWriteLine(1, balise & ".Po_Up", LogbetaFit.Po_Up, TexteSortie)
        loWriteLine(1, balise & ".Po_Up_F", LogbetaFit.Po_Up_F, TexteSortie)

        ' This group is the only one with a ninth key, So_Adim, which is written before its SI
        ' value.
        loWriteLine(1, balise & ".So_Adim", LogbetaFit.So_Adim, TexteSortie)
        loWriteLine(1, balise & ".So_SI", LogbetaFit.So_SI, TexteSortie)
        loWriteLine(1, balise & ".So_F", LogbetaFit.So_F, TexteSortie)
        loWriteLine(1, balise & ".So_Initial_F", LogbetaFit.So_Initial_F, TexteSortie)
        loWriteLine(1, balise & ".So_Final_F", LogbetaFit.So_Final_F, TexteSortie)
        loWriteLine(1, balise & ".So_Low", LogbetaFit.So_Low, TexteSortie)
        loWriteLine(1, balise & ".So_Low_F", LogbetaFit.So_Low_F, TexteSortie)
        loWriteLine(1, balise & ".So_Up", LogbetaFit.So_Up, TexteSortie)
        loWriteLine(1, balise & ".So_Up_F", LogbetaFit.So_Up_F, TexteSortie)

        ' The keys of this group and the next are spelled smin and smax in lowercase rather than
        ' matching the Smin and Smax field names, so the written text carries the lowercase
        ' spelling.
        loWriteLine(1, balise & ".smin_SI", LogbetaFit.Smin_SI, TexteSortie)
        loWriteLine(1, balise & ".smin_F", LogbetaFit.Smin_F, TexteSortie)
        loWriteLine(1, balise & ".smin_Initial_F", LogbetaFit.Smin_Initial_F, TexteSortie)
        loWriteLine(1, balise & ".smin_Final_F", LogbetaFit.Smin_Final_F, TexteSortie)
        loWriteLine(1, balise & ".smin_Low", LogbetaFit.Smin_Low, TexteSortie)
        loWriteLine(1, balise & ".smin_Low_F", LogbetaFit.Smin_Low_F, TexteSortie)
        loWriteLine(1, balise & ".smin_Up", LogbetaFit.Smin_Up, TexteSortie)
        loWriteLine(1, balise & ".smin_Up_F", LogbetaFit.Smin_Up_F, TexteSortie)

        loWriteLine(1, balise & ".smax_SI", LogbetaFit.Smax_SI, TexteSortie)
        loWriteLine(1, balise & ".smax_F", LogbetaFit.Smax_F, TexteSortie)
        loWriteLine(1, balise & ".smax_Initial_F", LogbetaFit.Smax_Initial_F, TexteSortie)
        loWriteLine(1, balise & ".smax_Final_F", LogbetaFit.Smax_Final_F, TexteSortie)
        loWriteLine(1, balise & ".smax_Low", LogbetaFit.Smax_Low, TexteSortie)
        loWriteLine(1, balise & ".smax_Low_F", LogbetaFit.Smax_Low_F, TexteSortie)
        loWriteLine(1, balise & ".smax_Up", LogbetaFit.Smax_Up, TexteSortie)
        loWriteLine(1, balise & ".smax_Up_F", LogbetaFit.Smax_Up_F, TexteSortie)
    End Sub
#End Region
End Module
