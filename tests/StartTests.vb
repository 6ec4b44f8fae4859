Imports System.Diagnostics
Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports QUARIDOR

Public Class StartTests
    ' The start as a user runs it (README: MONO_IOMAP=all mono QUARIDOR.exe, here on the tests' own
    ' display): the local licence check refuses, the login dialog comes back after each OK until its
    ' retries run out, and the program ends on "Terminating Quaridor". Dialogs are answered with
    ' xdotool, as a user pressing Enter; the settings go to a fresh HOME.
    <Fact>
    Public Sub StartEndsAfterTheLocalLicenceRefuses()
        Dim home = Path.Combine(Path.GetTempPath(), "quaridor-start-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(home)
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "QUARIDOR.exe") & """") With {.UseShellExecute = False}
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        psi.EnvironmentVariables("HOME") = home
        Dim seen As New List(Of String), ids As New HashSet(Of String)
        Using p = Process.Start(psi)
            Dim until = Date.Now.AddSeconds(45)
            Do Until p.HasExited OrElse Date.Now > until
                For Each w In Xdo("search --onlyvisible --pid " & p.Id & " --name ""^(Login|Terminating Quaridor)$""").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
                    If ids.Add(w) Then seen.Add(Xdo("getwindowname " & w).Trim())
                    Xdo("windowfocus --sync " & w & " key Return")
                Next
                Thread.Sleep(200)
            Loop
            If Not p.HasExited Then p.Kill()
            Assert.True(p.WaitForExit(5000))
        End Using
        Directory.Delete(home, True)
        Assert.Equal({"Login", "Login", "Login", "Terminating Quaridor"}, seen.ToArray())
    End Sub

    Private Shared Function Xdo(args As String) As String
        Using x = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            If Not x.WaitForExit(5000) Then x.Kill() ' a window gone before it took the focus
            Return x.StandardOutput.ReadToEnd()
        End Using
    End Function

    ' Behind the licence checks the main form opens with its menus and toolbar, the home screen
    ' shows every module button, and each button opens its module's first screen. 2D Maps and
    ' ResCon (ATAP) sit outside the home form, disabled or hidden by its designer: they are made
    ' clickable here to reach their screens.
    <Fact>
    Public Sub EveryHomeButtonOpensItsModule()
        LogIn()
        Dim faults As New List(Of String)
        Ui(Sub()
               AddHandler Application.ThreadException, Sub(s, e) faults.Add(e.Exception.ToString())
               Forms.frmGEN_Main.Show()
               Assert.True(Forms.frmGEN_Main.mbMainMenuBar.Items.Count > 0 AndAlso Forms.frmGEN_Main.tbToolBar.Visible)
           End Sub)
        Pump(200)
        For Each name In {"cmdTPF", "cmdTPF_EOR", "cmdCentri", "cmdKrSS", "cmdKrUSS", "cmdDarcyCap", "cmdPERM", "cmdDarcyPress", "cmdPDOS", "cmdPUR",
                          "cmdCuttings", "cmdDISP", "cmdLISS", "cmdMap", "cmdDTB", "cmdATAP", "cmdLabCon", "cmdPMD", "cmdPMD_Multi", "_cmdDAQ_Centri_0"}
            Dim opened As New List(Of Form)
            Try
                Ui(Sub()
                       Forms.frmGEN_Home.Show()
                       Dim b = CType(Forms.frmGEN_Home.Controls.Find(name, True)(0), Button)
                       If name = "cmdMap" OrElse name = "cmdATAP" Then b.Enabled = True : b.Visible = True
                       Assert.True(b.Enabled AndAlso b.Visible, name)
                       Dim before = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToList()
                       b.PerformClick()
                       opened = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso Not before.Contains(f)).ToList()
                   End Sub, 60)
                Pump(100)
            Catch ex As Exception
                faults.Add(name & ": " & ex.InnerException.ToString())
            End Try
            If Not opened.Any(Function(f) f.Name Like "*[Hh]ome*" OrElse f.Name Like "*Panel") Then faults.Add(name & " opened no screen")
            Ui(Sub()
                   Navigation.Modif = False
                   Forms.frmGEN_Main.mnuFileNew.PerformClick()
               End Sub)
        Next
        Assert.Empty(faults)
    End Sub
End Class
