' A start-up launcher form, shown as an MDI child of frmGEN_Main, that lets the user pick a
' measurement or analysis module. On load it restores its saved position, disables the buttons in
' its group boxes and re-enables them from the module list in Company.Modules, then sets the main
' menu state. Each enabled button writes GEN_Info.Categorie and usually GEN_Info.SousCategorie,
' then calls Select_ValeursParDefault and Select_Initialisation and closes the form, in an order
' that varies by handler. On close the form saves its position and shows or hides the import menu
' depending on whether a category was chosen. The key handlers publish the pressed key and
' modifiers through Navigation flags.
Option Compare Text

Partial Public Class frmGEN_Home
    Public cmdDAQ_Centri() As System.Windows.Forms.Button

#Region "Vues Boutons pour Measurements"

	Private Sub frmGEN_Home_KeyDown(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData carries the modifiers in its high bits (Shift &H10000, Control &H20000, Alt
        ' &H40000), so integer division by &H10000 gives the mask 1, 2 or 4; for Ctrl+A, KeyData
        ' is &H20041 and Shift becomes 2.
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
		'======================================================
		'retour : barre espace
		'======================================================
		Navigation.Flag_KeyCode = KeyCode
		' Masking with 7 keeps only the Shift, Control and Alt bits, so other flags in the high
		' word never reach Navigation.Flag_KeyShift.
		Navigation.Flag_KeyShift = Shift And 7
	End Sub
	Private Sub frmGEN_Home_KeyUp(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs) Handles Me.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
		' Any key release clears both flags, so Navigation only sees a key while it is held down.
		Navigation.Flag_KeyCode = 0
		Navigation.Flag_KeyShift = 0
	End Sub
    Private Sub frmGEN_Home_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        Me.KeyPreview = True

        Dim var As String
        Dim theObject As Control
        Dim Local_FONCTIONS() As Object

        ' cmdDAQ_Centri takes the length of whatever InitArray returns; the license code below
        ' indexes it at 0 and 1, so both entries must exist.
        Local_FONCTIONS = InitArray(Me, "_cmdDAQ_Centri_", Nothing)
        ReDim cmdDAQ_Centri(Local_FONCTIONS.Length - 1)
        System.Array.Copy(Local_FONCTIONS, cmdDAQ_Centri, cmdDAQ_Centri.Length)

        Me.BackColor = Color_Home
        For Each theObject In Me.Controls
            If TypeOf theObject Is GroupBox Then
                theObject.BackColor = Me.BackColor
                theObject.ForeColor = Color.White
            End If
        Next theObject
        UpdateFrameFont(Me)
        frmTwoPhaseFlow.BackColor = Me.BackColor
        frmTwoPhaseFlow.ForeColor = Color.White
        ' GetSetting returns a string (default "0"), converted through Single to Integer, so a
        ' never-saved position opens the form at the top-left corner.
        Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "ChoixLeft", CStr(0))))
        Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "ChoixTop", CStr(0))))
        Me.Width = 692
        Me.Height = 395
        ' A saved position can fall off the current main area, for example Top 500 with height 395
        ' gives 895, which exceeds a Main_Height of 800, so Top is reset to 0; the same check
        ' applies to Left against Main_Width.
        If (Me.Top + Me.Height) > GEN_Info.Main_Height Then
            Me.Top = 0
        End If
        If (Me.Left + Me.Width) > GEN_Info.Main_Width Then
            Me.Left = 0
        End If

        'apparition du logo au démarrage du logiciel
        Dim appearance As Boolean
        ' The stored string "True" or "False" is converted implicitly to Boolean; a value that
        ' cannot be converted raises an error here.
        appearance = GetSetting(My.Application.Info.Title, "Settings_v8", "AppearanceMode", "True")
        If (appearance = True) Then
            ' Flag_Initialization is raised only for the time the logo form is shown and sent
            ' behind, so code that checks the flag during that Show can tell it is start-up work.
            Navigation.Flag_Initialization = True
            With New frmGEN_Logo_Talrivik()
                .Show()
                .SendToBack()
            End With
            Navigation.Flag_Initialization = False
        End If

        frmGEN_Main.Text = "QUARIDOR"
        cmdTPF_EOR.Text = "Two Phase Flow" & vbCrLf & "with EOR"

        ' Buttons directly inside a top-level GroupBox, or inside a GroupBox nested one level
        ' deeper, are disabled; buttons placed directly on the form or nested further down keep
        ' their designer state, and the license checks below only re-enable buttons.
        For Each b As Control In Me.Controls
            If TypeOf b Is GroupBox Then
                For Each x As Control In b.Controls
                    If TypeOf x Is Button Then
                        x.Enabled = False
                    End If
                    If TypeOf x Is GroupBox Then
                        For Each y As Control In x.Controls
                            If TypeOf y Is Button Then
                                y.Enabled = False
                            End If
                        Next

                    End If
                Next
            End If
        Next

		'Activation des propriétés selon le contract
		'-------------------------------------------
		var = Company.Modules
        ' A free license ignores Company.Modules and gets a fixed tab-separated list of two
        ' modules, so every InStr test below runs against that list.
        If Company.LicenseType = "free" Then
            var = "Curve Fitting" & vbTab & "Core Analysis"
        End If

        frameDataBase.Visible = False
        cmdDTB.Enabled = False
        ' InStr with CompareMethod.Text is a case-insensitive substring test, so "Darcypress"
        ' matches "DarcyPress" and any module name that merely contains a tested word also counts.
        If InStr(var, "DataBase", CompareMethod.Text) > 0 Then
            frameDataBase.Visible = True
            cmdDTB.Enabled = True

            ' These two menu settings are overridden later in this method, where mnuDataBase is
            ' disabled and hidden again.
            frmGEN_Main.mnuDataBase.Visible = True
            frmGEN_Main.mnuDataBase.Enabled = True
        End If

        If InStr(var, "Curve Fitting", CompareMethod.Text) > 0 Then
            cmdLISS.Enabled = True
        End If

        If InStr(var, "Core Analysis", CompareMethod.Text) > 0 Then
            For Each ob As Control In frameCoreAnalysis.Controls
                If TypeOf ob Is Button Then ob.Enabled = True
            Next
            For Each ob As Control In frmTwoPhaseFlow.Controls
                If TypeOf ob Is Button Then ob.Enabled = True
            Next
            ' The Tag set here is copied into GEN_Info.SousCategorie by the click handlers of
            ' cmdKrUSS, cmdKrSS and cmdCentri, so the sub-category they start with depends on
            ' which license branch ran.
            cmdKrUSS.Tag = "Two Phase Flow"
            cmdKrSS.Tag = "Two Phase Flow"
            cmdCentri.Tag = "Two Phase Flow"
        ElseIf InStr(var, "TPF_Centri", CompareMethod.Text) > 0 Then
            cmdCentri.Enabled = True
            cmdCentri.Tag = "TPF_Centri"
        ElseIf InStr(var, "KrPcCentri", CompareMethod.Text) > 0 Then
            cmdCentri.Enabled = True
            cmdCentri.Tag = "KrPcCentri"
        End If

        ' Both branches enable cmdDISP; the difference is the "eval" label, shown when the
        ' Dispersion module is absent or the list contains "eval", and in that case cmdDISP_Click
        ' asks for a demo password.
        If InStr(var, "Dispersion", CompareMethod.Text) > 0 And InStr(var, "eval", CompareMethod.Text) = 0 Then
            cmdDISP.Enabled = True
            lblBetaDisp.Enabled = False
            lblBetaDisp.Visible = False
        Else
            cmdDISP.Enabled = True
            lblBetaDisp.AutoSize = True
            lblBetaDisp.Text = "eval"
            lblBetaDisp.Visible = True
            lblBetaDisp.Enabled = True
        End If

        If InStr(var, "EOR", CompareMethod.Text) > 0 And InStr(var, "eval", CompareMethod.Text) = 0 Then
            cmdTPF_EOR.Enabled = True
            lblBetaEOR.Visible = False
        Else
            lblBetaEOR.AutoSize = True
            lblBetaEOR.Text = "eval"
            lblBetaEOR.Visible = True
            lblBetaEOR.Enabled = True
            cmdTPF_EOR.Enabled = True
        End If

        'Core Analysis 2015-06-26 
        If InStr(var, "Core Analysis", CompareMethod.Text) > 0 Then
        Else
            cmdTPF_EOR.Enabled = False
            cmdDISP.Enabled = False
            lblBetaEOR.Visible = False
            lblBetaEOR.Enabled = False
            lblBetaDisp.Enabled = False
            lblBetaDisp.Visible = False
        End If

        ' With a centrifuge license the EOR and Dispersion buttons follow their own modules
        ' strictly, with no demo access; for "Core Analysis" plus "TPF_Centri", cmdTPF_EOR ends
        ' disabled because neither entry contains "EOR".
        If InStr(var, "TPF_Centri", CompareMethod.Text) > 0 Or InStr(var, "KrPcCentri", CompareMethod.Text) > 0 Then
            lblBetaEOR.Visible = False
            lblBetaEOR.Enabled = False
            cmdTPF_EOR.Enabled = InStr(var, "EOR", CompareMethod.Text) > 0
            cmdDISP.Enabled = InStr(var, "Dispersion", CompareMethod.Text) > 0

            lblBetaDisp.Visible = False
            lblBetaDisp.Enabled = False
        End If

        If InStr(var, "Cuttings", CompareMethod.Text) > 0 Then
            cmdCuttings.Enabled = True
        End If
		If InStr(var,"PDOS", CompareMethod.Text ) > 0 Then
			cmdPDOS.Enabled = True
		End If
        If InStr(var, "DarcyCap", CompareMethod.Text) > 0 Then
            cmdDarcyCap.Enabled = True
        Else
            cmdDarcyCap.Enabled = False
        End If
        If InStr(var, "Darcypress", CompareMethod.Text) > 0 Then
            cmdDarcyPress.Enabled = True
        End If


        ' Index 0 and 1 of cmdDAQ_Centri correspond to the CentriVinci and CentriDAQ
        ' sub-categories that cmdDAQ_Centri_Click assigns.
        If InStr(var, "CentriVinci", CompareMethod.Text) > 0 Then
            cmdDAQ_Centri(0).Enabled = True
        End If
        If InStr(var, "CentriDAQ", CompareMethod.Text) > 0 Then
            cmdDAQ_Centri(1).Enabled = True
        End If

        If InStr(var, "PMD", CompareMethod.Text) > 0 Then
            cmdPMD.Enabled = True
            cmdPMD_Multi.Enabled = True
        End If
        If InStr(var, "ATAP", CompareMethod.Text) > 0 Then
            cmdATAP.Enabled = True
        End If
        If InStr(var, "LabCon", CompareMethod.Text) > 0 Then
            cmdLabCon.Enabled = True
        End If

        ' Applied last so it wins over every earlier check; with the fixed free list, Core
        ' Analysis first enables its frame buttons, and this block then turns the listed ones back
        ' off, leaving cmdLISS and any other Core Analysis buttons not named here.
        If Company.LicenseType = "free" Then
            cmdTPF_EOR.Enabled = False
            cmdPUR.Enabled = False
            cmdDISP.Enabled = False
            cmdPERM.Enabled = False
            lblBetaDisp.Visible = False
            lblBetaEOR.Visible = False
            cmdKrUSS.Enabled = False
            cmdKrSS.Enabled = False
            cmdCentri.Enabled = False
        End If

        '--- cache la barre de menu sauf aide
        For Each menuItem As System.Windows.Forms.ToolStripMenuItem In frmGEN_Main.mbMainMenuBar.Items
            ' Tag is an Object compared to a string; with Option Compare Text the match "Main" is
            ' case-insensitive, and items with another or no Tag stay as they are.
            If menuItem.Tag = "Main" Then menuItem.Enabled = False
        Next

        '--- bricolage pour pas avoir l'erreur de l'objet eventsender qui revient indéfiniment
		With frmGEN_Main
			.mnuDataBase.Enabled = False
			.mnuDataBase.Visible = False

			.mnuFile.Enabled = True 'File   
			.mnuEdit.Enabled = True 'Edit
			.mnuHelp.Enabled = True 'Help
		End With

        ' For Control_version below 2018 the import menu stays visible but greyed out rather than
        ' hidden.
        If GEN_Defaut.GEN_Info.Control_version >= 2018 Then
            frmGEN_Main.mnuFileImport.Enabled = True
            frmGEN_Main.mnuFileImport.Visible = True
        Else
            frmGEN_Main.mnuFileImport.Enabled = False
            frmGEN_Main.mnuFileImport.Visible = True
        End If

        ' The logo is taken from the image control of the default instance of frmGEN_Home_Image,
        ' which creates that form if it does not exist yet.
        Me.pctProject.Image = My.Forms.frmGEN_Home_Image.PictHome_Logo.Image
    End Sub
    Private Sub frmGEN_Home_FormClosing(ByVal eventSender As Object, ByVal eventArgs As FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        ' Cancel is written back with its incoming value, so closing is never blocked here.
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub frmGEN_Home_FormClosed(ByVal eventSender As Object, ByVal eventArgs As FormClosedEventArgs) Handles Me.FormClosed

        ' Position is saved only in the normal window state, because minimized or maximized
        ' coordinates would restore the form in the wrong place at the next load.
        If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized And Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "ChoixLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "ChoixTop", CStr(Me.Top))
        End If

        ' Categorie is made non-Nothing so the string comparisons below behave the same whether or
        ' not a category was ever set.
        If IsNothing(GEN_Info.Categorie) Then
            GEN_Info.Categorie = ""
        End If

        ' Import is enabled only when no module was chosen, that is when the form closed without a
        ' button click; once a click has set Categorie, the following block hides the menu as
        ' well.
        If GEN_Defaut.GEN_Info.Control_version >= 2018 And GEN_Defaut.GEN_Info.Categorie = "" Then
            frmGEN_Main.mnuFileImport.Enabled = True
            frmGEN_Main.mnuFileImport.Visible = True
        Else
            frmGEN_Main.mnuFileImport.Enabled = False
            frmGEN_Main.mnuFileImport.Visible = True
        End If

        If GEN_Defaut.GEN_Info.Categorie <> "" Then
            frmGEN_Main.mnuFileImport.Visible = False
        End If
        Exit Sub


    End Sub
#Region "Evènements CLICK"
    Private Sub cmdATAP_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdATAP.Click
		' Categorie and SousCategorie are set before any call, because Select_ValeursParDefault
		' and Select_Initialisation, and FormClosed through Me.Close, all read GEN_Info.
		GEN_Info.Categorie = "DAQ"
		GEN_Info.SousCategorie = "ATAP"
		Select_ValeursParDefault()
		' This handler alone marks the ATAP form visible in Navigation before initialisation runs.
		Navigation.Feuille_Visible(FORM_PERM_ATAP) = True
		Select_Initialisation()
		Me.Close()
    End Sub
    Private Sub cmdcentri_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdCentri.Click
        GEN_Info.Categorie = "Two Phase Flow"
		' Default values are selected with "TPF_Centri", then SousCategorie is replaced by the Tag
		' set at load ("Two Phase Flow", "TPF_Centri" or "KrPcCentri") before initialisation.
		GEN_Info.SousCategorie = "TPF_Centri"
		Select_ValeursParDefault()
		GEN_Info.SousCategorie = cmdCentri.Tag
		Select_Initialisation()
		Me.Close()
	End Sub
	Private Sub cmdCuttings_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdCuttings.Click
		GEN_Info.Categorie = "Cuttings"
		Select_ValeursParDefault()
		Select_Initialisation()
		Me.Close()
    End Sub
    Private Sub cmdDAQ_Centri_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _cmdDAQ_Centri_1.Click, _cmdDAQ_Centri_0.Click
        ' The index decides the sub-category; an index other than 0 or 1 leaves SousCategorie with
        ' its previous value.
        Dim index As Short = getIndex(eventSender)

        GEN_Info.Categorie = "Two Phase Flow"
        Select Case index
            Case 0
                GEN_Info.SousCategorie = "CentriVinci"
            Case 1
                GEN_Info.SousCategorie = "CentriDAQ"
        End Select
        Select_ValeursParDefault()
        Select_Initialisation()
        Me.Close()
    End Sub
    Private Sub cmdDarcyPress_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdDarcyPress.Click
        GEN_Info.Categorie = "darcypress"
		GEN_Info.SousCategorie = "USS"
		Select_ValeursParDefault()
		Select_Initialisation()
		Me.Close()
    End Sub
    Private Sub cmdDTB_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdDTB.Click
        GEN_Info.Categorie = "DataBase"
        ' Closing first runs FormClosed while Categorie is already "DataBase", so the import menu
        ' gets hidden before defaults and initialisation run; handlers that close last run
        ' FormClosed after initialisation instead.
        Me.Close()


        Select_ValeursParDefault()
        Select_Initialisation()
    End Sub
    Private Sub cmdKrSS_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdKrSS.Click
        GEN_Info.Categorie = "Two Phase Flow"
        GEN_Info.SousCategorie = "RelPerm_SS"
		Select_ValeursParDefault()
		' After defaults are chosen for "RelPerm_SS", SousCategorie is taken from cmdKrUSS.Tag,
		' whose value comes from the license branch at load.
		GEN_Info.SousCategorie = cmdKrUSS.Tag
		Select_Initialisation()
		Me.Close()
    End Sub
    Private Sub cmdKrUSS_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdKrUSS.Click
        GEN_Info.Categorie = "Two Phase Flow"
        GEN_Info.SousCategorie = "RelPerm_USS"
		Select_ValeursParDefault()
		' Same sequence as above: defaults for "RelPerm_USS", then the Tag set at load drives
		' initialisation.
		GEN_Info.SousCategorie = cmdKrUSS.Tag
		Select_Initialisation()
		Me.Close()
    End Sub
    Private Sub cmdLabCon_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdLabCon.Click
        GEN_Info.Categorie = "DAQ"
		GEN_Info.SousCategorie = "LabCon"
		Me.Close()
		Select_ValeursParDefault()
		' As with the logo at load, Flag_Initialization is raised only around showing the LabCon
		' panel and lowered before initialisation.
		Navigation.Flag_Initialization = True
		frmLabCon_Panel.Show()
		Navigation.Flag_Initialization = False
		Select_Initialisation()
    End Sub
    Private Sub cmdLISS_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdLISS.Click
        GEN_Info.Categorie = "Curve Fitting"
        Me.Close()
        Select_ValeursParDefault()
        Select_Initialisation()
    End Sub
    Private Sub cmdMap_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdMap.Click
        GEN_Info.Categorie = "Map"
        Me.Close()
        Select_ValeursParDefault()
        Select_Initialisation()
    End Sub
    Private Sub cmdPDOS_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdPDOS.Click
        GEN_Info.Categorie = "PDOS"
        Select_ValeursParDefault()
        Select_Initialisation()
        Me.Close()
    End Sub
    Private Sub cmdDarcyCap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDarcyCap.Click
        GEN_Info.Categorie = "Two Phase Flow"
        GEN_Info.SousCategorie = "DarcyCap"
        ' DarcyCap uses its own default-value routine in place of the shared
        ' Select_ValeursParDefault, then the shared initialisation.
        DarcyCap_Selection.Select_ValeursParDefault_DarcyCap()
        Select_Initialisation()
        Me.Close()
    End Sub
    Private Sub cmdPERM_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdPERM.Click
        GEN_Info.Categorie = "Permeability"
        GEN_Info.SousCategorie = "SS"
		Select_ValeursParDefault()
		Select_Initialisation()
		Me.Close()
	End Sub
	Private Sub cmdPMD_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdPMD.Click
		GEN_Info.Categorie = "DAQ"
        GEN_Info.SousCategorie = "PMD"
        Me.Close()
        Select_ValeursParDefault()
        Select_Initialisation()
    End Sub
    Private Sub cmdPUR_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdPUR.Click
        '# Purcell
        GEN_Info.Categorie = "Purcell"
        Select_ValeursParDefault()
        Select_Initialisation()
        Me.Close()
    End Sub
    Private Sub cmdRS232_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdRS232.Click
        GEN_Info.Categorie = "RS232"
        GEN_Info.SousCategorie = "METLER"
        Me.Close()
        Select_ValeursParDefault()
        Select_Initialisation()
    End Sub
    Private Sub cmdSartorius_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdSartorius.Click
        GEN_Info.Categorie = "RS232"
        GEN_Info.SousCategorie = "Sartorius"
        Me.Close()
        Select_ValeursParDefault()
        Select_Initialisation()
    End Sub
    Private Sub cmdTPF_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdTPF.Click
        GEN_Info.Categorie = "Two Phase Flow"
        GEN_Info.SousCategorie = "Two Phase Flow"
        Select_ValeursParDefault()
        Select_Initialisation()
        Me.Close()
    End Sub

    Private Sub cmdDISP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDISP.Click
        Dim var As String = Company.Modules
        Dim res As Boolean
        ' The password step runs only when Dispersion is not licensed; a licensed module goes
        ' straight to the category setup below.
        If InStr(var, "Dispersion", CompareMethod.Text) = 0 Then
            Company.Password_demo = GetSetting(My.Application.Info.Title, "Settings_v8", "Company_Password_Demo", "")
            If Company.Password_demo = "" Then
                Dim inputvalue As Object
                inputvalue = InputBox("Enter demo password", "Activate Dispersion in Demo mode", "")
                ' InputBox returns an empty string when the user cancels or types nothing, so the
                ' click ends without changing GEN_Info or closing the form.
                If inputvalue.ToString = "" Then Exit Sub
                Company.Password_demo = inputvalue.ToString
                ' The entered password is stored before it is checked, so a rejected one must be
                ' erased below.
                SaveSetting(My.Application.Info.Title, "Settings_v8", "Company_Password_Demo", Company.Password_demo)
            End If
            ' res starts False and is only turned True by CheckPasswordDemo; if it is still False
            ' after the call, the stored password is cleared so the next click prompts again.
            res = False
            Call frmCLIENT_gestion.CheckPasswordDemo(res)
            If res = False Then
                Company.Password_demo = ""
                SaveSetting(My.Application.Info.Title, "Settings_v8", "Company_Password_Demo", Company.Password_demo)

                Exit Sub
            End If
        End If

        GEN_Info.Categorie = "Dispersion"
        GEN_Info.SousCategorie = "Dispersion"
        Select_ValeursParDefault()
        Select_Initialisation()
        Me.Close()
    End Sub
    Private Sub cmdTPF_EOR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTPF_EOR.Click
        Dim var As String = Company.Modules
        Dim res As Boolean
        ' Same demo-password flow as cmdDISP_Click, applied when "EOR" is absent from
        ' Company.Modules, with a message shown when the check fails.
        If InStr(var, "EOR", CompareMethod.Text) = 0 Then
            Company.Password_demo = GetSetting(My.Application.Info.Title, "Settings_v8", "Company_Password_Demo", "")
            If Company.Password_demo = "" Then
                Dim inputvalue As Object
                inputvalue = InputBox("Enter demo password", "Activate EOR in Demo mode", "")
                If inputvalue.ToString = "" Then Exit Sub
                Company.Password_demo = inputvalue.ToString
                SaveSetting(My.Application.Info.Title, "Settings_v8", "Company_Password_Demo", Company.Password_demo)
            End If

            res = False
            Call frmCLIENT_gestion.CheckPasswordDemo(res)
            If res = False Then
                Company.Password_demo = ""
                SaveSetting(My.Application.Info.Title, "Settings_v8", "Company_Password_Demo", Company.Password_demo)

                MessageBox.Show("Incorrect passwords.")
                Exit Sub
            End If
        End If
        GEN_Info.Categorie = "Two Phase Flow"
        GEN_Info.SousCategorie = "Two Phase Flow EOR"
        Select_ValeursParDefault()
        Select_Initialisation()
        Me.Close()
    End Sub

#End Region
#Region "Evènements Mouse Enter"
    Private Sub cmdPUR_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPUR.MouseEnter
    End Sub
	Private Sub cmdPERM_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPERM.MouseEnter
	End Sub
    Private Sub cmdDISP_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDISP.MouseEnter
    End Sub
    Private Sub cmdKrSS_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKrSS.MouseEnter
    End Sub
    Private Sub cmdKrUSS_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKrUSS.MouseEnter
    End Sub
	Private Sub cmdCentri_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCentri.MouseEnter
	End Sub
	Private Sub cmdTPF_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTPF.MouseEnter
	End Sub
    Private Sub cmdTPF_EOR_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTPF_EOR.MouseEnter
    End Sub
#End Region
#Region "Evènements Mouse Leave"
    Private Sub cmdPUR_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKrSS.MouseLeave, cmdCentri.MouseLeave, cmdKrUSS.MouseLeave, cmdTPF.MouseLeave, cmdPUR.MouseLeave, cmdPERM.MouseLeave, cmdATAP.MouseLeave, cmdLabCon.MouseLeave, cmdDarcyPress.MouseLeave, cmdPDOS.MouseLeave, cmdCuttings.MouseLeave, cmdPMD.MouseLeave, cmdLISS.MouseLeave, cmdDISP.MouseLeave, cmdTPF_EOR.MouseLeave
    End Sub
#End Region
#End Region
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		' Setting MdiParent and showing frmGEN_Main means creating this form also brings up the
		' main window that hosts it.
		Me.MdiParent = frmGEN_Main
		frmGEN_Main.Show()
	End Sub

    ''' <summary>
    ''' Like cmdPMD_Click, the form closes before defaults and initialisation run, so FormClosed
    ''' sees Categorie "DAQ" and hides the import menu first.
    ''' </summary>
    Private Sub cmdPMD_Multi_Click(sender As Object, e As EventArgs) Handles cmdPMD_Multi.Click
		GEN_Info.Categorie = "DAQ"
		GEN_Info.SousCategorie = "PMD_Multi"
		Me.Close()
		Select_ValeursParDefault()
		Select_Initialisation()
    End Sub
#End Region
End Class
