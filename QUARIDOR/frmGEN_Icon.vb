''' <summary>
''' Declares a Friend class with no members, so it is visible only inside its own assembly.
''' </summary>
Friend Class frmGEN_Icon

End Class
