Module GEN_Initialisation

    ' This computer's name, written first thing by Sub Main.
    Public Quaridor_PCName As String

End Module
