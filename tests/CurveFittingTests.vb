Imports System.IO
Imports System.Windows.Forms
Imports QUARIDOR

' The curve-fitting tool (LISS): a fit of graph 1, the curves derived from it, the moments of the
' fitted curve inside the reticle, and the project saved and reopened.
Public Class CurveFittingTests
    ' A Curve Fitting project from the home button, six points y = 2x + 1 on X in [1, 6] (SI units),
    ' fitted linear, with the graph selection window open.
    Private Shared Function Project() As frmTOOLS_LISS_GraphTable_Selection
        LogIn()
        Messages.Clear()
        Forms.frmGEN_Main.Show()
        Navigation.Modif = False
        Forms.frmGEN_Main.mnuFileNew.PerformClick()
        Forms.frmGEN_Home.Show()
        Forms.frmGEN_Home.cmdLISS.PerformClick()
        Dim v(3, 6) As Double
        For i = 1 To 6
            v(1, i) = i : v(2, i) = 2 * i + 1 : v(3, i) = 1
        Next
        Indice = 1
        VAR_DataPoints(1).NbPoints = 6 : VAR_DataPoints(1).Values_SI = v
        DataPoints_MinMax()
        GEN_DataPoints_to_EditPoints()
        Select_Initialisation_LISS()
        Forms.frmTOOLS_LISS_Home.cmdFit.PerformClick()
        Forms.frmGEN_Main.mnuDisplayGraph.PerformClick()
        Return Forms.frmTOOLS_LISS_GraphTable_Selection
    End Function

    ' Curve i at its first and last sample (X, Y, X, Y), to 6 decimals.
    Private Shared Function Ends(i As Integer) As Double()
        With VAR_GraphData(i)
            Return {.Analytical_Value(1, 1), .Analytical_Value(2, 1), .Analytical_Value(1, .Analytical_NbPoints), .Analytical_Value(2, .Analytical_NbPoints)}.Select(Function(x) Math.Round(x, 6)).ToArray()
        End With
    End Function

    ' The fit gives Y = 2X + 1; ticking the derived curves draws dY/dX, X dY/dX, Y + dY/dX and the
    ' integral of Y from X min; the Heaviside moments of the reticle [2, 4] are those of dY/dX = 2
    ' there (area 4, mean 3, variance 1/3), the Dirac ones those of Y itself.
    <Fact>
    Public Sub FitDerivedCurvesAndMoments()
        Ui(Sub()
               Dim s = Project()
               For Each cb In New CheckBox() {s.check_1, s.check_3, s.check_4, s.Check_7, s.Check_8}
                   cb.CheckState = CheckState.Checked
               Next
               Assert.Equal({1.0, 3.0, 6.0, 13.0}, Ends(1))
               Assert.Equal({1.0, 2.0, 6.0, 2.0}, Ends(3))
               Assert.Equal({1.0, 2.0, 6.0, 12.0}, Ends(4))
               Assert.Equal({1.0, 5.0, 6.0, 15.0}, Ends(7))
               Assert.Equal({1.0, 0.0, 6.0, 40.0}, Ends(8))
               Assert.Equal({"40.000", "-34.000"}, {Forms.frmTOOLS_LISS_Home.txt_Intmax.Text, Forms.frmTOOLS_LISS_Home.txt_Int_Xmax.Text})
               ' Moments inside the reticle [2, 4].
               s.checkXAuto.CheckState = CheckState.Unchecked
               s.txtXMin.Text = "2" : s.txtXMax.Text = "4"
               s.OptionVariance_Heaviside.Checked = True
               With Lissage
                   Assert.Equal(4.0, .Moment0, 3) : Assert.Equal(3.0, .Average, 3) : Assert.Equal(1 / 3, .variance, 3)
               End With
               s.optionVariance_Dirac.Checked = True
               With Lissage
                   Assert.Equal(14.0, .Moment0, 3)
                   Assert.Equal(130 / 42, .Average, 3)
               End With
               Assert.Equal(Lissage.Average.ToString("0.000"), s.txtAverage.Text)
               ' The numerical integral over a reticle that starts before the data starts at 0 on the first sample with data.
               Type(s.txtXMin, "0") : Type(s.txtXMax, "6")
               s.CheckIntegral_num.CheckState = CheckState.Checked
               Assert.True(Ends(8)(0) > 1 AndAlso Ends(8)(1) = 0, String.Join(" ", Ends(8)))
           End Sub)
    End Sub

    ' Save and reopen: the points, the fit type, the reticle and the moment settings come back, with no unit-factor message.
    <Fact>
    Public Sub SaveAndReopen()
        Ui(Sub()
               Dim s = Project()
               s.checkXAuto.CheckState = CheckState.Unchecked
               s.txtXMin.Text = "2" : s.txtXMax.Text = "4" : s.txtDeriv_n.Text = "2"
               s.OptionVariance_Heaviside.Checked = True
               Dim dir = Path.Combine(Path.GetTempPath(), "lisstest_" & Guid.NewGuid().ToString("N"))
               Directory.CreateDirectory(dir)
               GEN_Info.NomProjet = Path.Combine(dir, "liss.cydx")
               Forms.frmGEN_Main.Save()
               ValeursParDefault_LISS()
               VAR_DataPoints(1).NbPoints = 0 : VAR_InfoProperties(1).Analytical_Type = ""
               Select_Open()
               Assert.Equal("Curve Fitting", GEN_Info.Categorie)
               Assert.Equal(6, VAR_DataPoints(1).NbPoints)
               Assert.Equal(13.0, VAR_DataPoints(1).Values_SI(2, 6))
               Assert.Equal("linear", VAR_InfoProperties(1).Analytical_Type)
               Assert.DoesNotContain(Messages, Function(m) m.Contains("unit factor"))
               With Lissage
                   Assert.Equal({2.0, 4.0, 4.0}, {.Xmin_SI, .Xmax_SI, .Moment0})
                   Assert.False(.Xauto)
                   Assert.Equal(2, .Deriv_n)
                   Assert.Equal("Heaviside", .OptionVariance)
               End With
               Directory.Delete(dir, True)
           End Sub)
    End Sub

    ' The numerical integral (trapezoids) of the fitted line is exact, as the analytical one; the
    ' second derivative of a line is 0.
    <Fact>
    Public Sub NumericalIntegralAndSecondDerivative()
        Ui(Sub()
               Dim s = Project()
               s.Check_8.CheckState = CheckState.Checked
               s.CheckIntegral_num.CheckState = CheckState.Checked
               Assert.True(Lissage.Int_Num)
               Assert.Equal({1.0, 0.0, 6.0, 40.0}, Ends(8))
               s.txtDeriv_n.Text = "2"
               s.check_3.CheckState = CheckState.Checked
               s.cmdValidate.PerformClick()
               Assert.Equal({1.0, 0.0, 6.0, 0.0}, Ends(3))
           End Sub)
    End Sub

    ' The home's information button opens the window on the stored client, with no message.
    <Fact>
    Public Sub InformationWindowOpensOnTheStoredClient()
        Ui(Sub()
               Project()
               GEN_Info.Client = "Stored Co" : Messages.Clear()
               Forms.frmTOOLS_LISS_Home.cmdInfos.PerformClick() : Application.DoEvents()
               Assert.Equal({"Stored Co", "Stored Co"}, {GEN_Info.Client, Forms.frmGEN_Infos.txtClient.Text})
               Assert.Empty(Messages)
               Forms.frmGEN_Infos.Close()
           End Sub)
    End Sub

    ' Another fit type chosen while a fit window is open: Fit opens that type's window (under Mono
    ' closing the splines or Pc LET window validated its boxes, which set the type back to its own).
    <Fact>
    Public Sub AnotherFitTypeAfterSplines()
        Ui(Sub()
               Project()
               Dim home = Forms.frmTOOLS_LISS_Home
               For Each k In {"splines", "Pc LET", "power"}
                   home.cboFit_Type.SelectedIndex = home.cboFit_Type.Items.IndexOf(k)
                   home.cmdFit.PerformClick()
               Next
               Assert.Equal("power", VAR_InfoProperties(1).Analytical_Type)
               Assert.True(Forms.frmGEN_Fit_Power.Visible)
               Assert.False(Navigation.Feuille_Visible(14) Or Navigation.Feuille_Visible(102))
           End Sub)
    End Sub
End Class
