' Home form of the DarcyCap module: on load it builds control arrays from numbered controls,
' restores the saved window position, styles the controls, fills the fluid and unit combo boxes,
' and attaches a leave-validation handler to input controls. Actualise_Format then copies each
' input box's AccessibleDescription into the matching _F fields of Sample, RefFluid, NonRefFluid,
' TPF_flow and DarcyCap. The data-acquisition button opens the acquisition form and, for an
' unnamed project, offers to save it.
Option Compare Text
Option Strict Off
Option Explicit On
Partial Public Class frmDarcyCap_Home
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Numbered controls such as this one are gathered by the Load handler under the prefix
    ''' "_txtPorousPlate_L_" into the txtPorousPlate_L array, which Actualise_Format indexes.
    ''' </summary>
    Public WithEvents _txtPorousPlate_L_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtPorousPlate_Perm_0 As System.Windows.Forms.TextBox
    Public WithEvents _LblPorousPlate_3 As System.Windows.Forms.Label
    Public WithEvents _lblPlate_1 As System.Windows.Forms.Label
    Public WithEvents _lblPlate_0 As System.Windows.Forms.Label
    Public WithEvents _LblPorousPlate_1 As System.Windows.Forms.Label
    Public WithEvents _LblPorousPlate_0 As System.Windows.Forms.Label
    Public WithEvents TextBoxOutletFluidHeight As System.Windows.Forms.TextBox
    Public WithEvents cboFluidHeight_Length As System.Windows.Forms.ComboBox
    Public WithEvents TextBoxInletFluidHeight As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label

    ''' <summary>
    ''' The acquisition form is shown and refreshed before the project-name check, so it stays open
    ''' even when the user declines to save; the early exits only skip resetting Navigation.Modif.
    ''' </summary>
    Private Sub cmdData_Acquisition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdData_Acquisition.Click

        Dim Message As String = ""

        frmDarcyCap_DAQhome.Show()
        frmDarcyCap_DAQhome.DAQ_Init_Feuille()
        frmDarcyCap_DAQhome.Actualise_Frames()

        If GEN_Info.NomProjet = "" Then

            Message = "you should save the project before data acquisition." & Chr(13) & Chr(10) & "Do you wan't to save the project?"

            Dim Rep As MsgBoxResult = MsgBox(Message, vbYesNo + vbQuestion, "Data acquisition : project name")

            If Rep = MsgBoxResult.Yes Then
                frmGEN_Main.Save()
            Else
                Exit Sub
            End If
            ' Checked again after Save, so Modif is cleared only when the project has a name once
            ' saving is done.
            If GEN_Info.NomProjet = "" Then
                Exit Sub
            End If
            Navigation.Modif = False
        End If

    End Sub

	Private Sub frmDarcyCap_Home_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.KeyPreview = True

        ' From here on, a step that raises an error is skipped and loading continues, so a missing
        ' control or a bad stored setting does not stop the form from opening.
        On Error Resume Next

        Dim Tableau() As Object
        Tableau = InitArray(Me, "_txtPorousPlate_L_")
        ' ReDim to Length - 1 gives exactly one slot per control returned, and Array.Copy fills
        ' all of them; an empty result leaves a zero-length array.
        ReDim txtPorousPlate_L(Tableau.Length - 1)
        Array.Copy(Tableau, txtPorousPlate_L, txtPorousPlate_L.Length)
        Tableau = InitArray(Me, "_txtPorousPlate_Perm_")
        ReDim txtPorousPlate_Perm(Tableau.Length - 1)
        Array.Copy(Tableau, txtPorousPlate_Perm, txtPorousPlate_Perm.Length)
        Tableau = InitArray(Me, "_cmdAffichage_Open_")
        ReDim cmdAffichage_Open(Tableau.Length - 1)
        Array.Copy(Tableau, cmdAffichage_Open, cmdAffichage_Open.Length)

        ' Indexes 0 to 2 need at least three "_cmdAffichage_Open_" controls; with fewer, the
        ' failing lines are skipped by the error handler above.
        cmdAffichage_Open(0).Text = "display" & Chr(13) & Chr(10) & "data acquisition"
        cmdAffichage_Open(1).Text = "display" & Chr(13) & Chr(10) & "interpretation"
        cmdAffichage_Open(2).Text = "display" & Chr(13) & Chr(10) & "data editing"


        'Load the last Position from the Windows Register

        Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DarcyCap_HomeLeft", CStr(0))))
        ' Positions are stored as strings with default "0"; CSng then CInt lets a stored
        ' fractional value still convert to whole pixels.
        Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DarcyCap_HomeTop", CStr(0))))

        ' Keeps the form on screen: with Main_Height 800 and a saved Top of 700, 700 + 160 = 860
        ' exceeds 800, so Top becomes 20; Left is handled the same way with margin 66.
        If Me.Top + 160 > GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 66 > GEN_Info.Main_Width Then Me.Left = 66

        ' Size follows button 1's bounds: Left 300 and Width 120 give a form width of 300 + 120 +
        ' 24 = 444.
        Me.Width = _cmdAffichage_Open_1.Left + _cmdAffichage_Open_1.Width + 24
        Me.Height = _cmdAffichage_Open_1.Top + _cmdAffichage_Open_1.Height + 45

        'init the color of the frame
        UpdateFrameFont(Me)
        ' Listed control types get LightGray first, then the form itself is set to Color_Home.
        modifyFieldForAllControls(Me, "BackColor", System.Drawing.Color.LightGray, {"GroupBox", "Label", "CheckBox", "RadioButton"})
        Me.BackColor = Color_Home

        'Positionne le focus sur Soft plus
        cmdSample.Select()

        Dim ctl As Control

        ' Three levels are covered: direct children, controls in a GroupBox, and controls in a
        ' GroupBox nested in a GroupBox; inputs deeper down or inside other containers get no
        ' Leave handler.
        For Each ctl In Me.Controls
            If TypeOf ctl Is TextBox Or TypeOf ctl Is ComboBox Or TypeOf ctl Is RadioButton Then
                AddHandler ctl.Leave, AddressOf ValidateFormWhenLeaving

            ElseIf TypeOf ctl Is GroupBox Then
                For Each innerCtl As Control In ctl.Controls
                    If TypeOf innerCtl Is TextBox Or TypeOf innerCtl Is ComboBox Or TypeOf innerCtl Is RadioButton Then
                        AddHandler innerCtl.Leave, AddressOf ValidateFormWhenLeaving
                    ElseIf TypeOf innerCtl Is GroupBox Then
                        For Each nestedCtl As Control In innerCtl.Controls
                            If TypeOf nestedCtl Is TextBox Or TypeOf nestedCtl Is ComboBox Or TypeOf nestedCtl Is RadioButton Then
                                AddHandler nestedCtl.Leave, AddressOf ValidateFormWhenLeaving
                            End If
                        Next
                    End If
                Next
            End If

        Next

        Me.PictureLogo_Licenced_Client.Image = Company.Logo_Licenced.Image
        Me.PictureLogo_Licenced_Client.SizeMode = PictureBoxSizeMode.StretchImage

        ' DropDown style lets the user type a fluid name besides the fixed entries added below.
        Me.cboDisplacedFluid.DropDownStyle = ComboBoxStyle.DropDown
        Me.cboDisplacedFluid.Items.Clear()
        Me.cboDisplacedFluid.Items.Insert(0, "brine")

        GEN_Combo_Unit(Me.cboUnitRefFluidViscosity, "viscosity")
        GEN_Combo_Unit(Me.cboUnitRefFluidDensity, "density")

        Me.cboInjectedFluid.DropDownStyle = ComboBoxStyle.DropDown
        Me.cboInjectedFluid.Items.Clear()
        Me.cboInjectedFluid.Items.Insert(0, "oil")
        Me.cboInjectedFluid.Items.Insert(1, "gas")

        GEN_Combo_Unit(Me.cboUnitNonRefFluidViscosity, "viscosity")
        GEN_Combo_Unit(Me.cboUnitNonRefFluidDensity, "density")

        'UNIT COMBOs INIT for Sample frame
        GEN_Combo_Unit(Me.cboUnitLength, "length")
        GEN_Combo_Unit(Me.cboUnitDiameter, "length")
        GEN_Combo_Unit(Me.cboUnitSection, "section")
        GEN_Combo_Unit(Me.cboUnitPoreVolume, "volume")
        GEN_Combo_Unit(Me.cboUnitPorosity, "porosity")
        GEN_Combo_Unit(Me.cboUnitPermeability, "permeability")

        'UNIT COMBOs INIT
        GEN_Combo_Unit(Me.cboC_initial_Salinity_U, "concentration")
        GEN_Combo_Unit(Me.ComboBoxDryMass, "mass")
        GEN_Combo_Unit(Me.ComboBoxWetMass, "mass")

        ' on initialise les combos
        GEN_Combo_Unit(Me.cboPorousPlate_Length, "length")
        GEN_Combo_Unit(Me.cboPorousPlate_Perm, "permeability")
        GEN_Combo_Unit(Me.cboFluidHeight_Length, "length")

        ' Runs after every unit combo is filled, so the refresh and the format copy see populated
        ' lists.
        Actualise_Frames("sample")
        Actualise_Format()

        'Do not initialize creation as the version 3.4.1
        Navigation.Feuille_Visible(106) = True

    End Sub

    Private Sub cmdInfos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInfos.Click

        ' The flag is true only while Show runs, so code reacting during the form's first display
        ' sees it as initialization; the form is refreshed and activated afterwards.
        Navigation.Flag_Initialization = True
        frmGEN_Infos.Show()
        Navigation.Flag_Initialization = False
        frmGEN_Infos.Actualise_Frames()
        frmGEN_Infos.Activate()

    End Sub

    ''' <summary>
    ''' Copies the format stored in each input box's AccessibleDescription into the shared records;
    ''' it needs the control arrays built in Load, and a box with no AccessibleDescription passes
    ''' its empty value through.
    ''' </summary>
    Sub Actualise_Format()

        Dim Boucle1 As Integer = 0
        With Sample
            .Length_F = txtSampleLength.AccessibleDescription
            .Porosity_F = txtSamplePorosity.AccessibleDescription
            .Permeability_Abs_F = txtSamplePermeability.AccessibleDescription
            .PoreVolume_F = txtSamplePoreVolume.AccessibleDescription
            .Diameter_F = txtSampleDiameter.AccessibleDescription
            .Section_F = txtSampleSection.AccessibleDescription
            .Mass_dry_F = TextBoxDryMass.AccessibleDescription
            .Mass_wet_F = TextBoxWetMass.AccessibleDescription
        End With

        With RefFluid
            .Viscosity_F = txtRefFluidViscosity.AccessibleDescription
            .Density_F = txtRefFluidDensity.AccessibleDescription
            .Salinity_F = txtC_initial_Salinity.AccessibleDescription
        End With

        With NonRefFluid
            .Viscosity_F = txtNonRefFluidViscosity.AccessibleDescription
            .Density_F = txtNonRefFluidDensity.AccessibleDescription

        End With
        With TPF_flow
            ' Indexes 0 and 1 need at least two entries in txtPorousPlate_L and
            ' txtPorousPlate_Perm as well as in both PorousPlate format arrays.
            For Boucle1 = 0 To 1
                .PorousPlate_Length_F(Boucle1) = txtPorousPlate_L(Boucle1).AccessibleDescription
                .PorousPlate_Perm_F(Boucle1) = txtPorousPlate_Perm(Boucle1).AccessibleDescription
            Next
        End With


        With DarcyCap
            .FluidHeight_Inlet_F = TextBoxInletFluidHeight.AccessibleDescription
            .FluidHeight_Outlet_F = TextBoxOutletFluidHeight.AccessibleDescription
        End With


    End Sub
End Class
