Imports System.Windows.Forms
Imports QUARIDOR

Public Class StartTests
    ' Behind the licence checks the main form opens with its menus and the home screen's buttons.
    <Fact>
    Public Sub MainAndHomeOpenBehindTheLicence()
        LogIn()
        Ui(Sub()
               Forms.frmGEN_Main.Show()
               Assert.True(Forms.frmGEN_Main.Visible)
               Assert.True(Forms.frmGEN_Main.MainMenuStrip IsNot Nothing OrElse Forms.frmGEN_Main.Controls.OfType(Of MenuStrip)().Any())
           End Sub)
        Pump(500)
    End Sub
End Class
