Imports System.Threading
Imports System.Windows.Forms
Imports CalreVex
Imports QUARIDOR

' The tests share one program's state, so the classes, and the tests in each class, run in the order of their names, the
' same in every run, and not in an order that xunit draws afresh for each run.
<Assembly: TestCollectionOrderer("QUARIDOR.Tests.ByName", "QUARIDOR.Tests")>
<Assembly: TestCaseOrderer("QUARIDOR.Tests.ByName", "QUARIDOR.Tests")>

' What the tests share. Tests begin behind the licence checks: LogIn sets the logged-in state
' itself, as a successful server login would (nothing in the program sets it otherwise). Every
' form runs on one UI thread (Ui), where the message boxes the program shows are closed as they
' come and their texts kept in Messages.
Friend Module TestSupport
    Public Const AllModules As String = "Core Analysis" & vbTab & "Curve Fitting" & vbTab & "DataBase" & vbTab & "PMD" & vbTab & "PMD_Multi" & vbTab &
        "ATAP" & vbTab & "LabCon" & vbTab & "DarcyCap" & vbTab & "Darcypress" & vbTab & "CentriVinci" & vbTab & "CentriDAQ" & vbTab &
        "PDOS" & vbTab & "EOR" & vbTab & "Dispersion" & vbTab & "TPF_Centri" & vbTab & "Cuttings"
    Public ReadOnly Messages As New List(Of String)
    ' The program's default form instances (frmGEN_Main, frmGEN_Home...), as its own code reaches them.
    Public ReadOnly Property Forms As QUARIDOR.My.MyProject.MyForms
        Get
            Return QUARIDOR.My.MyProject.Forms
        End Get
    End Property
    Private uiThread As Thread
    Private uiContext As Control

    Public Sub LogIn(Optional modules As String = AllModules)
        CydAuthFunctions.CurrentUserDTO = New UserDTO With {.AdditionalString = modules, .OtherString = "",
            .DtoUser = New User With {.Email = "test@example.com", .Password = "test", .QuaridorVersion = "2024",
                .LicenseType = New LicenseType With {.LicenseName = "full"}, .LicenseExpiration = Date.Today.AddYears(1)}}
        Company.Modules = modules
        Company.LicenseType = "full"
        ' The disclaimer was accepted for this version (the program keeps that under its entry assembly's title).
        Dim info = QUARIDOR.My.MyProject.Application.Info
        SaveSetting(info.Title, "Settings_v8", "Company_License_Version", "License " & info.Version.ToString())
    End Sub

    ' Runs the action on the UI thread and waits for it; an exception there fails the test.
    Public Sub Ui(action As Action, Optional seconds As Integer = 300)
        SyncLock Messages
            If uiThread Is Nothing Then
                Dim ready As New ManualResetEvent(False)
                uiThread = New Thread(Sub()
                                          uiContext = New Control()
                                          uiContext.CreateControl()
                                          Dim closer As New Windows.Forms.Timer With {.Interval = 150}
                                          AddHandler closer.Tick, AddressOf CloseMessageBoxes
                                          closer.Start()
                                          ' An exception that escapes to the message loop is kept, not shown in a dialog.
                                          AddHandler Application.ThreadException, Sub(s, e)
                                                                                      SyncLock Messages
                                                                                          Messages.Add("exception: " & e.Exception.Message)
                                                                                      End SyncLock
                                                                                  End Sub
                                          ready.Set()
                                          ' Mono's message loop may throw as the run ends (a form it rebuilds for a closed MDI
                                          ' parent): the thread then ends, and the process with it, instead of hanging.
                                          Try
                                              Application.Run()
                                          Catch ex As ArgumentException
                                          End Try
                                      End Sub)
                uiThread.SetApartmentState(ApartmentState.STA)
                uiThread.IsBackground = True
                uiThread.Start()
                ready.WaitOne()
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEvent(False)
        uiContext.BeginInvoke(Sub()
                                  Try
                                      action()
                                  Catch ex As Exception
                                      failure = ex
                                  Finally
                                      done.Set()
                                  End Try
                              End Sub)
        If Not done.WaitOne(seconds * 1000) Then Throw New TimeoutException("UI action did not end; open windows: " &
            String.Join(", ", Application.OpenForms.Cast(Of Form)().Select(Function(f) f.Name & If(f.Visible, "", " (hidden)") & If(f.Enabled, "", " (disabled)"))))
        If failure IsNot Nothing Then Throw New Exception("on the UI thread: " & failure.Message, failure)
    End Sub

    ' Lets the UI thread handle its pending messages (timers, paints) for a while.
    Public Sub Pump(milliseconds As Integer)
        Ui(Sub()
               Dim until = Date.Now.AddMilliseconds(milliseconds)
               Do While Date.Now < until
                   Application.DoEvents()
                   Thread.Sleep(10)
               Loop
           End Sub)
    End Sub

    ' Pumps the UI thread until done, checked on it between scans, holds; for at most the given seconds.
    Public Sub PumpUntil(done As Func(Of Boolean), Optional seconds As Integer = 30)
        Dim until = Date.Now.AddSeconds(seconds), ok = False
        Do Until ok OrElse Date.Now > until
            Pump(100) : Ui(Sub() ok = done())
        Loop
    End Sub

    ' A user's typing into a box and leaving it.
    Public Sub Type(c As Control, text As String)
        c.Text = text
        GetType(Control).GetMethod("OnValidating", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {New System.ComponentModel.CancelEventArgs()})
    End Sub

    ' A user's left click on a grid row's header (the table windows take it from MouseClick).
    Public Sub ClickRowHeader(grid As DataGridView, r As Integer)
        ClickGrid(grid, 5, grid.GetRowDisplayRectangle(r, False).Top + 5)
    End Sub

    ' A user's left click at a point of a grid.
    Public Sub ClickGrid(grid As DataGridView, x As Integer, y As Integer)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)
        For Each what In {"MouseDown", "MouseUp", "MouseClick"}
            GetType(DataGridView).GetMethod("On" & what, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {GetType(MouseEventArgs)}, Nothing).Invoke(grid, {e})
        Next
    End Sub

    Private Sub CloseMessageBoxes(sender As Object, e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name = "MessageBoxForm").ToList()
            Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            SyncLock Messages
                Messages.Add(If(field IsNot Nothing, CStr(field.GetValue(f)), f.Text))
            End SyncLock
            f.Close()
        Next
        ' The disclaimer that a first start shows is accepted.
        Dim disclaimer = Application.OpenForms.OfType(Of frmGEN_Disclaimer)().FirstOrDefault()
        If disclaimer IsNot Nothing AndAlso disclaimer.Visible Then disclaimer.cmdAccept.PerformClick()
    End Sub

    ' The next file dialog the program opens (Mono draws it as a form) is answered as a user would: file type (when
    ' given), file name, Open/Save. Call on the UI thread.
    Public Sub AnswerFileDialog(file As String, Optional type As Integer = -1)
        Const bf = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim t As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name = "DialogForm").ToList()
                                   Dim dlg = TryCast(f.GetType().GetField("owner", bf).GetValue(f), FileDialog)
                                   If dlg Is Nothing Then Continue For
                                   t.Stop()
                                   If type >= 0 Then CType(GetType(FileDialog).GetField("fileTypeComboBox", bf).GetValue(dlg), ComboBox).SelectedIndex = type
                                   CType(GetType(FileDialog).GetField("fileNameComboBox", bf).GetValue(dlg), ComboBox).Text = file
                                   GetType(FileDialog).GetMethod("OnClickOpenSaveButton", bf).Invoke(dlg, {Nothing, EventArgs.Empty})
                               Next
                           End Sub
        t.Start()
    End Sub
End Module

Public Class ByName
    Implements ITestCollectionOrderer, Xunit.Sdk.ITestCaseOrderer
    Public Function OrderTestCollections(collections As IEnumerable(Of Xunit.Abstractions.ITestCollection)) As IEnumerable(Of Xunit.Abstractions.ITestCollection) Implements ITestCollectionOrderer.OrderTestCollections
        Return collections.OrderBy(Function(c) c.DisplayName, StringComparer.Ordinal)
    End Function
    Public Function OrderTestCases(Of T As Xunit.Abstractions.ITestCase)(testCases As IEnumerable(Of T)) As IEnumerable(Of T) Implements Xunit.Sdk.ITestCaseOrderer.OrderTestCases
        Return testCases.OrderBy(Function(c) c.TestMethod.Method.Name, StringComparer.Ordinal)
    End Function
End Class
