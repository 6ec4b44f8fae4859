Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports QUARIDOR

' Purcell, Dispersion, Cuttings, Database and the curve-fitting tool, each opened from its home
' button and driven through its own forms; files go to a temp folder.
Public Class ModulesTests
    Implements IDisposable
    Private Shared ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "quaridor_modules_" & Process.GetCurrentProcess().Id)
    Private Shared ReadOnly Answers As New Queue(Of String)
    Private Shared answerer As Timer

    Public Sub New()
        Directory.CreateDirectory(Dir)
        LogIn()
        SyncLock TestSupport.Messages
            TestSupport.Messages.Clear()
        End SyncLock
    End Sub

    ' Each test leaves the main window alone on screen.
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui(Sub()
               For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot Forms.frmGEN_Main).ToList()
                   f.Dispose()
               Next
           End Sub)
        Pump(200)
        Directory.Delete(Dir, True)
    End Sub

    ' The next file dialog the program opens is answered with this path (call on the UI thread).
    Private Shared Sub AnswerFileDialog(file As String)
        Answers.Enqueue(file)
        If answerer IsNot Nothing Then Return
        answerer = New Timer With {.Interval = 100}
        AddHandler answerer.Tick, Sub()
                                      Const bf = BindingFlags.NonPublic Or BindingFlags.Instance
                                      For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name = "DialogForm").ToList()
                                          Dim dlg = TryCast(f.GetType().GetField("owner", bf).GetValue(f), FileDialog)
                                          If dlg Is Nothing OrElse Answers.Count = 0 Then Continue For
                                          CType(GetType(FileDialog).GetField("fileNameComboBox", bf).GetValue(dlg), ComboBox).Text = Answers.Dequeue()
                                          GetType(FileDialog).GetMethod("OnClickOpenSaveButton", bf).Invoke(dlg, {Nothing, EventArgs.Empty})
                                      Next
                                  End Sub
        answerer.Start()
    End Sub

    ' Opens a module as its home button does.
    Private Shared Sub Home(button As String)
        Forms.frmGEN_Main.Show()
        Forms.frmGEN_Home.Show()
        CType(Forms.frmGEN_Home.Controls.Find(button, True)(0), Button).PerformClick()
    End Sub

    ' Pastes (x, y) rows into the ASCII loading window and loads them.
    Private Shared Sub LoadAscii(x As Double(), y As Double(), unitX As String, unitY As String)
        With Forms.frmGEN_Ascii
            .cboUnitX.SelectedItem = unitX : .cboUnitY.SelectedItem = unitY
            .flextable.Rows.Clear()
            If .flextable.ColumnCount < 2 Then .flextable.ColumnCount = 2
            For i = 0 To x.Length - 1
                .flextable.Rows.Add(x(i).ToString("R"), y(i).ToString("R"))
            Next
            .txtPoints_Col_X.Value = 1 : .txtPoints_Col_Y.Value = 2
            .txtPoints_FirstRow.Value = 1 : .txtPoints_LastRow.Value = x.Length
            .cmdLoadData.PerformClick()
        End With
    End Sub

    ' Saves the project, then reopens it as the program opens a file.
    Private Shared Sub SaveAndReopen(file As String)
        GEN_Info.NomProjet = file
        Select_Save()
        Assert.True(IO.File.Exists(file), Said())
        Dim found As Boolean
        FindCategorie(found)
        Assert.True(found, Said())
        GEN_CleanUp_Project()
        Select_ValeursParDefault()
        Select_Open()
        Select_Initialisation()
    End Sub

    Private Shared Function Click(f As Form, name As String) As Control
        Dim c = f.Controls.Find(name, True)(0)
        CType(c, Button).PerformClick()
        Return c
    End Function

    ' Purcell: mercury intrusion/extrusion pasted, segments, porosity and radius, reservoir Pc,
    ' permeability laws; saved, reopened, reported; then an AutoPore .rpt file.
    <Fact>
    Public Sub Purcell()
        Const n = 25
        Dim p(2 * n - 1) As Double, v(2 * n - 1) As Double
        For i = 0 To n - 1
            p(i) = 2 * 10 ^ (i * 4.0 / (n - 1))                 ' 2 to 20000 psi
            v(i) = 0.5 / (1 + (300 / p(i)) ^ 2)                  ' cumulative volume, cm3
            p(2 * n - 1 - i) = p(i) : v(2 * n - 1 - i) = v(i) * 0.6 + 0.2 * v(n - 1)
        Next
        Ui(Sub()
               Home("cmdPUR")
               Assert.Equal("Purcell", GEN_Info.Categorie)
               Assert.True(Forms.frmPUR_Home.Visible, Said())
               Forms.frmPUR_Home.cboType_RawData.Text = "cumulative volume"
               Click(Forms.frmPUR_Home, "cmdLoadData")
               LoadAscii(p, v, "psi", "cm3")
               Assert.Equal(2 * n, VAR_DataPoints(2).NbPoints)
               Forms.frmPUR_Home.txttotalVolume.Text = "2"
               Click(Forms.frmPUR_Home, "cmdValidate")
               Click(Forms.frmPUR_Home, "cmdCurve_Type")
               Click(Forms.frmPUR_Type_Of_Curve, "cmdLance_Calcul")
               Assert.True(VAR_EditPoints(14).NbPoints > 0, Said())
               Click(Forms.frmPUR_Home, "cmdPc")
               Click(Forms.frmPUR_Pc, "cmdvalidate")
               Click(Forms.frmPUR_Home, "cmdPerm")
               For Each b In {"cmdFit", "cmdCalculateSwanson", "cmdcalculate_Thomeer", "cmdFit_Fractal"}
                   Click(Forms.frmPUR_Permeability, b)
               Next
           End Sub)
        Assert.True(Purcell_Porosity() > 0, String.Join("|", TestSupport.Messages))
        Ui(Sub()
               SaveAndReopen(Path.Combine(Dir, "pur.cydx"))
               Assert.Equal(2 * n, VAR_DataPoints(2).NbPoints)
               AnswerFileDialog(Path.Combine(Dir, "pur.txt"))
               DialogAscii("save")
           End Sub)
        Assert.Contains("porosity:" & vbTab & "0.250", File.ReadAllText(Path.Combine(Dir, "pur.txt")))
        ' AutoPore report: header fields (sample, mass, angle, IFT, Hg density), then psi/cm3 pairs.
        Dim rpt = Path.Combine(Dir, "s1.rpt")
        File.WriteAllText(rpt, "AutoPore,S1,1.5,x,x,130,480,13.53,x" & vbCrLf & String.Join(vbCrLf, Enumerable.Range(0, n).Select(Function(i) p(i).ToString("R") & "," & v(i).ToString("R"))) & vbCrLf)
        Ui(Sub()
               Home("cmdPUR")
               Forms.frmPUR_Home.cboType_RawData.SelectedItem = "Autopore .rpt"
               AnswerFileDialog(rpt)
               Click(Forms.frmPUR_Home, "cmdLoadData")
           End Sub)
        Assert.True(n = VAR_DataPoints(2).NbPoints, Said())
        Assert.Equal("S1", GEN_Info.SampleName)
        Assert.Equal(p(n - 1) * 6894.757, VAR_DataPoints(2).Values_SI(1, n), 1)
    End Sub

    Private Shared Function Said() As String
        SyncLock TestSupport.Messages
            Return String.Join(" | ", TestSupport.Messages)
        End SyncLock
    End Function

    Private Shared Function Purcell_Porosity() As Double
        Return PUR_Misc.Purcell.Porosity_SI
    End Function
End Class
