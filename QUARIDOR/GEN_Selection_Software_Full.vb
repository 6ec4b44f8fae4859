' Starts the full edition by setting the software type and machine name, running client setup,
' then showing the main form until it closes.
Imports VB = Microsoft.VisualBasic

Module GEN_Selection_Software_Full

    Public Sub Main()
            On Error Resume Next
        'Log management
        Dim aTimeStart = VB.Timer()

            ' Closes file numbers 1 and 2 if they are still open; errors are ignored here.
            FileClose(1)
            FileClose(2)
            GEN_Defaut.GEN_Info.Type_Software = "Full"

            'Must be a first step
            GEN_Initialisation.Quaridor_PCName = System.Environment.MachineName

        GEN_Fonctions.Main_Client()
        Application.Run(frmGEN_Main)
        End Sub
End Module
