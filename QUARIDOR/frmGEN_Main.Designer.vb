option strict off
option explicit on
imports VB = Microsoft.VisualBasic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmGEN_Main
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
    Public ttToolTip As ToolTip
    Public WithEvents mnuFileNew As ToolStripMenuItem
    Public WithEvents mnuFileOpen As ToolStripMenuItem
    Public WithEvents mnuFileImport As ToolStripMenuItem
    Public WithEvents mnuFileBar0 As ToolStripSeparator
    Public WithEvents mnuFileSave As ToolStripMenuItem
    Public WithEvents mnuFileSaveAs As ToolStripMenuItem
    Public WithEvents mnuFileBar2 As ToolStripSeparator
    Public WithEvents mnuFilePageSetup As ToolStripMenuItem
    Public WithEvents mnuFilePrintPreview As ToolStripMenuItem
    Public WithEvents mnuFilePrint As ToolStripMenuItem
    Public WithEvents mnuFileBar4 As ToolStripSeparator
    Public WithEvents mnuFileExit As ToolStripMenuItem
    Public WithEvents mnuFileBar5 As ToolStripSeparator
    Public WithEvents _mnuHistFile_1 As ToolStripMenuItem
    Public WithEvents _mnuHistFile_2 As ToolStripMenuItem
    Public WithEvents _mnuHistFile_3 As ToolStripMenuItem
    Public WithEvents _mnuHistFile_4 As ToolStripMenuItem
    Public mnuHistFile() As ToolStripMenuItem
    Public WithEvents mnuFile As ToolStripMenuItem
    Public WithEvents _mnuEditUndo_0 As ToolStripMenuItem
    Public WithEvents _mnuEditUndo_1 As ToolStripMenuItem
    Public WithEvents mnuEditBar0 As ToolStripSeparator
    Public WithEvents mnuEditCut As ToolStripMenuItem
    Public WithEvents mnuEditCopy As ToolStripMenuItem
    Public WithEvents mnuEditPaste As ToolStripMenuItem
    Public WithEvents mnuEditDelete As ToolStripMenuItem
    Public WithEvents mnuEditBar1 As ToolStripSeparator
    Public WithEvents mnuEditCopyWindow As ToolStripMenuItem
    Public WithEvents mnuEditBar2 As ToolStripSeparator
    Public WithEvents MnuEditInserLignebefore As ToolStripMenuItem
    Public WithEvents MnuEditInserLigneafter As ToolStripMenuItem
    Public WithEvents mnuEditSupLigne As ToolStripMenuItem
    Public WithEvents mnuEditBar3 As ToolStripSeparator
    Public WithEvents mnuEditSettings As ToolStripMenuItem
    Public WithEvents mnuEdit As ToolStripMenuItem
    Public WithEvents mnuDataBase As ToolStripMenuItem
    Public WithEvents mnuFormat_Number As ToolStripMenuItem
    Public WithEvents mnuFormat As ToolStripMenuItem
    Public WithEvents mnuNumerical As ToolStripMenuItem
    Public WithEvents mnuOptimization As ToolStripMenuItem
    Public WithEvents mnuDisplayGraph As ToolStripMenuItem
    Public WithEvents windowlist As ToolStripMenuItem
    Public WithEvents mnuHelp As ToolStripMenuItem
    Public WithEvents mbMainMenuBar As MenuStrip
    Public WithEvents TimerMain As Timer
    Public WithEvents _sbStatusBar_Panel1 As ToolStripStatusLabel
    Public WithEvents _sbStatusBar_Panel2 As ToolStripStatusLabel
    Public WithEvents _sbStatusBar_Panel3 As ToolStripStatusLabel
    Public WithEvents sbStatusBar As StatusStrip
    Public dlgCommonDialogPrint As PrintDialog
    Public WithEvents _tbToolBar_New As ToolStripButton
    Public WithEvents _tbToolBar_Open As ToolStripButton
    Public WithEvents _tbToolBar_Save As ToolStripButton
    Public WithEvents _tbToolBar_Button4 As ToolStripSeparator
    Public WithEvents _tbToolBar_Print As ToolStripButton
    Public WithEvents _tbToolBar_Button6 As ToolStripSeparator
    Public WithEvents _tbToolBar_Cut As ToolStripButton
    Public WithEvents _tbToolBar_Copy As ToolStripButton
    Public WithEvents _tbToolBar_Past As ToolStripButton
    Public WithEvents _tbToolBar_Button10 As ToolStripSeparator
    Public WithEvents _tbToolBar_About As ToolStripButton
    Public WithEvents tbToolBar As ToolStrip
    Public WithEvents imlToolbarIcons As ImageList
    Public WithEvents dlgCommonDialogOpen As OpenFileDialog
    Public WithEvents dlgCommonDialogSave As SaveFileDialog
    Friend WithEvents OpenUserManualToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ReportABugToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuHelp_CheckForUpdates As ToolStripMenuItem
    Friend WithEvents AboutQuaridorToolStripMenuItem As ToolStripMenuItem
    Public WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents _mnuHistFile_5 As ToolStripMenuItem
    Friend WithEvents _mnuHistFile_6 As ToolStripMenuItem
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGEN_Main))
        Me.ttToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.mbMainMenuBar = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileBar0 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileBar2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilePageSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileBar4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileBar5 = New System.Windows.Forms.ToolStripSeparator()
        Me._mnuHistFile_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuHistFile_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuHistFile_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuHistFile_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuEditUndo_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuEditUndo_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditBar0 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditBar1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditCopyWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditBar2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuEditInserLignebefore = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuEditInserLigneafter = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditSupLigne = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditBar3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDataBase = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat_Number = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNumerical = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptimization = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDisplayGraph = New System.Windows.Forms.ToolStripMenuItem()
        Me.windowlist = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenUserManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportABugToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp_CheckForUpdates = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutQuaridorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerMain = New System.Windows.Forms.Timer(Me.components)
        Me.sbStatusBar = New System.Windows.Forms.StatusStrip()
        Me._sbStatusBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._sbStatusBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._sbStatusBar_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dlgCommonDialogPrint = New System.Windows.Forms.PrintDialog()
        Me.tbToolBar = New System.Windows.Forms.ToolStrip()
        Me.imlToolbarIcons = New System.Windows.Forms.ImageList(Me.components)
        Me._tbToolBar_New = New System.Windows.Forms.ToolStripButton()
        Me._tbToolBar_Open = New System.Windows.Forms.ToolStripButton()
        Me._tbToolBar_Save = New System.Windows.Forms.ToolStripButton()
        Me._tbToolBar_Button4 = New System.Windows.Forms.ToolStripSeparator()
        Me._tbToolBar_Print = New System.Windows.Forms.ToolStripButton()
        Me._tbToolBar_Button6 = New System.Windows.Forms.ToolStripSeparator()
        Me._tbToolBar_Cut = New System.Windows.Forms.ToolStripButton()
        Me._tbToolBar_Copy = New System.Windows.Forms.ToolStripButton()
        Me._tbToolBar_Past = New System.Windows.Forms.ToolStripButton()
        Me._tbToolBar_Button10 = New System.Windows.Forms.ToolStripSeparator()
        Me._tbToolBar_About = New System.Windows.Forms.ToolStripButton()
        Me.dlgCommonDialogOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgCommonDialogSave = New System.Windows.Forms.SaveFileDialog()
        Me._mnuHistFile_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuHistFile_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mbMainMenuBar.SuspendLayout()
        Me.sbStatusBar.SuspendLayout()
        Me.tbToolBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'mbMainMenuBar
        '
        Me.mbMainMenuBar.GripMargin = New System.Windows.Forms.Padding(2, 2, 0, 2)
        Me.mbMainMenuBar.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.mbMainMenuBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuDataBase, Me.mnuFormat, Me.mnuNumerical, Me.mnuOptimization, Me.mnuDisplayGraph, Me.windowlist, Me.mnuHelp})
        Me.mbMainMenuBar.Location = New System.Drawing.Point(0, 0)
        Me.mbMainMenuBar.Name = "mbMainMenuBar"
        Me.mbMainMenuBar.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.mbMainMenuBar.Size = New System.Drawing.Size(816, 33)
        Me.mbMainMenuBar.TabIndex = 2
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNew, Me.mnuFileOpen, Me.mnuFileImport, Me.mnuFileBar0, Me.mnuFileSave, Me.mnuFileSaveAs, Me.mnuFileBar2, Me.mnuFilePageSetup, Me.mnuFilePrintPreview, Me.mnuFilePrint, Me.mnuFileBar4, Me.mnuFileExit, Me.mnuFileBar5, Me._mnuHistFile_1, Me._mnuHistFile_2, Me._mnuHistFile_3, Me._mnuHistFile_4, Me._mnuHistFile_5, Me._mnuHistFile_6})
        Me.mnuFile.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(54, 29)
        Me.mnuFile.Tag = "Main"
        Me.mnuFile.Text = "&File"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.Name = "mnuFileNew"
        Me.mnuFileNew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuFileNew.Size = New System.Drawing.Size(311, 34)
        Me.mnuFileNew.Text = "&New"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuFileOpen.Size = New System.Drawing.Size(311, 34)
        Me.mnuFileOpen.Text = "&Open"
        '
        'mnuFileImport
        '
        Me.mnuFileImport.Enabled = False
        Me.mnuFileImport.Name = "mnuFileImport"
        Me.mnuFileImport.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.mnuFileImport.Size = New System.Drawing.Size(311, 34)
        Me.mnuFileImport.Text = "&Import Excel File..."
        Me.mnuFileImport.Visible = False
        '
        'mnuFileBar0
        '
        Me.mnuFileBar0.Name = "mnuFileBar0"
        Me.mnuFileBar0.Size = New System.Drawing.Size(308, 6)
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFileSave.Size = New System.Drawing.Size(311, 34)
        Me.mnuFileSave.Text = "&Save"
        '
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.Name = "mnuFileSaveAs"
        Me.mnuFileSaveAs.Size = New System.Drawing.Size(311, 34)
        Me.mnuFileSaveAs.Text = "Save As..."
        '
        'mnuFileBar2
        '
        Me.mnuFileBar2.Name = "mnuFileBar2"
        Me.mnuFileBar2.Size = New System.Drawing.Size(308, 6)
        '
        'mnuFilePageSetup
        '
        Me.mnuFilePageSetup.Enabled = False
        Me.mnuFilePageSetup.Name = "mnuFilePageSetup"
        Me.mnuFilePageSetup.Size = New System.Drawing.Size(311, 34)
        Me.mnuFilePageSetup.Text = "&Page setup..."
        Me.mnuFilePageSetup.Visible = False
        '
        'mnuFilePrintPreview
        '
        Me.mnuFilePrintPreview.Enabled = False
        Me.mnuFilePrintPreview.Name = "mnuFilePrintPreview"
        Me.mnuFilePrintPreview.Size = New System.Drawing.Size(311, 34)
        Me.mnuFilePrintPreview.Text = "&print preview"
        Me.mnuFilePrintPreview.Visible = False
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.Enabled = False
        Me.mnuFilePrint.Name = "mnuFilePrint"
        Me.mnuFilePrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuFilePrint.Size = New System.Drawing.Size(311, 34)
        Me.mnuFilePrint.Text = "&Print Graph..."
        Me.mnuFilePrint.Visible = False
        '
        'mnuFileBar4
        '
        Me.mnuFileBar4.Name = "mnuFileBar4"
        Me.mnuFileBar4.Size = New System.Drawing.Size(308, 6)
        Me.mnuFileBar4.Visible = False
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.mnuFileExit.Size = New System.Drawing.Size(311, 34)
        Me.mnuFileExit.Text = "&Exit"
        '
        'mnuFileBar5
        '
        Me.mnuFileBar5.Name = "mnuFileBar5"
        Me.mnuFileBar5.Size = New System.Drawing.Size(308, 6)
        '
        '_mnuHistFile_1
        '
        Me._mnuHistFile_1.Name = "_mnuHistFile_1"
        Me._mnuHistFile_1.Size = New System.Drawing.Size(311, 34)
        Me._mnuHistFile_1.Text = "file1"
        '
        '_mnuHistFile_2
        '
        Me._mnuHistFile_2.Name = "_mnuHistFile_2"
        Me._mnuHistFile_2.Size = New System.Drawing.Size(311, 34)
        Me._mnuHistFile_2.Text = "file2"
        '
        '_mnuHistFile_3
        '
        Me._mnuHistFile_3.Name = "_mnuHistFile_3"
        Me._mnuHistFile_3.Size = New System.Drawing.Size(311, 34)
        Me._mnuHistFile_3.Text = "file3"
        '
        '_mnuHistFile_4
        '
        Me._mnuHistFile_4.Name = "_mnuHistFile_4"
        Me._mnuHistFile_4.Size = New System.Drawing.Size(311, 34)
        Me._mnuHistFile_4.Text = "file4"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuEditUndo_0, Me._mnuEditUndo_1, Me.mnuEditBar0, Me.mnuEditCut, Me.mnuEditCopy, Me.mnuEditPaste, Me.mnuEditDelete, Me.mnuEditBar1, Me.mnuEditCopyWindow, Me.mnuEditBar2, Me.MnuEditInserLignebefore, Me.MnuEditInserLigneafter, Me.mnuEditSupLigne, Me.mnuEditBar3, Me.mnuEditSettings})
        Me.mnuEdit.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(58, 29)
        Me.mnuEdit.Tag = "Main"
        Me.mnuEdit.Text = "&Edit"
        '
        '_mnuEditUndo_0
        '
        Me._mnuEditUndo_0.Name = "_mnuEditUndo_0"
        Me._mnuEditUndo_0.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me._mnuEditUndo_0.Size = New System.Drawing.Size(341, 34)
        Me._mnuEditUndo_0.Text = "&Redo"
        '
        '_mnuEditUndo_1
        '
        Me._mnuEditUndo_1.Name = "_mnuEditUndo_1"
        Me._mnuEditUndo_1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me._mnuEditUndo_1.Size = New System.Drawing.Size(341, 34)
        Me._mnuEditUndo_1.Text = "&Undo"
        '
        'mnuEditBar0
        '
        Me.mnuEditBar0.Name = "mnuEditBar0"
        Me.mnuEditBar0.Size = New System.Drawing.Size(338, 6)
        '
        'mnuEditCut
        '
        Me.mnuEditCut.Name = "mnuEditCut"
        Me.mnuEditCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuEditCut.Size = New System.Drawing.Size(341, 34)
        Me.mnuEditCut.Text = "&Cut"
        '
        'mnuEditCopy
        '
        Me.mnuEditCopy.Name = "mnuEditCopy"
        Me.mnuEditCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuEditCopy.Size = New System.Drawing.Size(341, 34)
        Me.mnuEditCopy.Text = "&Copy"
        '
        'mnuEditPaste
        '
        Me.mnuEditPaste.Name = "mnuEditPaste"
        Me.mnuEditPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuEditPaste.Size = New System.Drawing.Size(341, 34)
        Me.mnuEditPaste.Text = "Paste"
        '
        'mnuEditDelete
        '
        Me.mnuEditDelete.Name = "mnuEditDelete"
        Me.mnuEditDelete.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.mnuEditDelete.Size = New System.Drawing.Size(341, 34)
        Me.mnuEditDelete.Text = "delete"
        '
        'mnuEditBar1
        '
        Me.mnuEditBar1.Name = "mnuEditBar1"
        Me.mnuEditBar1.Size = New System.Drawing.Size(338, 6)
        '
        'mnuEditCopyWindow
        '
        Me.mnuEditCopyWindow.Name = "mnuEditCopyWindow"
        Me.mnuEditCopyWindow.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.mnuEditCopyWindow.Size = New System.Drawing.Size(341, 34)
        Me.mnuEditCopyWindow.Text = "Copy active window"
        '
        'mnuEditBar2
        '
        Me.mnuEditBar2.Name = "mnuEditBar2"
        Me.mnuEditBar2.Size = New System.Drawing.Size(338, 6)
        '
        'MnuEditInserLignebefore
        '
        Me.MnuEditInserLignebefore.Name = "MnuEditInserLignebefore"
        Me.MnuEditInserLignebefore.Size = New System.Drawing.Size(341, 34)
        Me.MnuEditInserLignebefore.Text = "Insert a line before"
        '
        'MnuEditInserLigneafter
        '
        Me.MnuEditInserLigneafter.Name = "MnuEditInserLigneafter"
        Me.MnuEditInserLigneafter.Size = New System.Drawing.Size(341, 34)
        Me.MnuEditInserLigneafter.Text = "Insert a line after"
        '
        'mnuEditSupLigne
        '
        Me.mnuEditSupLigne.Name = "mnuEditSupLigne"
        Me.mnuEditSupLigne.Size = New System.Drawing.Size(341, 34)
        Me.mnuEditSupLigne.Text = "Remove lines(s)"
        '
        'mnuEditBar3
        '
        Me.mnuEditBar3.Name = "mnuEditBar3"
        Me.mnuEditBar3.Size = New System.Drawing.Size(338, 6)
        '
        'mnuEditSettings
        '
        Me.mnuEditSettings.Name = "mnuEditSettings"
        Me.mnuEditSettings.Size = New System.Drawing.Size(341, 34)
        Me.mnuEditSettings.Text = "Settings..."
        '
        'mnuDataBase
        '
        Me.mnuDataBase.Enabled = False
        Me.mnuDataBase.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuDataBase.Name = "mnuDataBase"
        Me.mnuDataBase.Size = New System.Drawing.Size(101, 29)
        Me.mnuDataBase.Tag = "Main"
        Me.mnuDataBase.Text = "&DataBase"
        Me.mnuDataBase.Visible = False
        '
        'mnuFormat
        '
        Me.mnuFormat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFormat_Number})
        Me.mnuFormat.Enabled = False
        Me.mnuFormat.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuFormat.Name = "mnuFormat"
        Me.mnuFormat.Size = New System.Drawing.Size(85, 29)
        Me.mnuFormat.Tag = "Main"
        Me.mnuFormat.Text = "&Format"
        '
        'mnuFormat_Number
        '
        Me.mnuFormat_Number.Name = "mnuFormat_Number"
        Me.mnuFormat_Number.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mnuFormat_Number.Size = New System.Drawing.Size(239, 34)
        Me.mnuFormat_Number.Text = "&Number"
        '
        'mnuNumerical
        '
        Me.mnuNumerical.Enabled = False
        Me.mnuNumerical.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuNumerical.Name = "mnuNumerical"
        Me.mnuNumerical.Size = New System.Drawing.Size(115, 29)
        Me.mnuNumerical.Tag = "Main"
        Me.mnuNumerical.Text = "&Parameters"
        '
        'mnuOptimization
        '
        Me.mnuOptimization.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuOptimization.Name = "mnuOptimization"
        Me.mnuOptimization.Size = New System.Drawing.Size(131, 29)
        Me.mnuOptimization.Tag = "Main"
        Me.mnuOptimization.Text = "&Optimization"
        Me.mnuOptimization.Visible = False
        '
        'mnuDisplayGraph
        '
        Me.mnuDisplayGraph.Enabled = False
        Me.mnuDisplayGraph.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuDisplayGraph.Name = "mnuDisplayGraph"
        Me.mnuDisplayGraph.Size = New System.Drawing.Size(65, 29)
        Me.mnuDisplayGraph.Tag = "Main"
        Me.mnuDisplayGraph.Text = "&View"
        '
        'windowlist
        '
        Me.windowlist.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.windowlist.Name = "windowlist"
        Me.windowlist.Size = New System.Drawing.Size(121, 29)
        Me.windowlist.Tag = "Main"
        Me.windowlist.Text = "&Window list"
        Me.windowlist.Visible = False
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenUserManualToolStripMenuItem, Me.ReportABugToolStripMenuItem, Me.mnuHelp_CheckForUpdates, Me.ToolStripSeparator1, Me.AboutQuaridorToolStripMenuItem})
        Me.mnuHelp.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(65, 29)
        Me.mnuHelp.Tag = "Main"
        Me.mnuHelp.Text = "&Help"
        '
        'OpenUserManualToolStripMenuItem
        '
        Me.OpenUserManualToolStripMenuItem.Name = "OpenUserManualToolStripMenuItem"
        Me.OpenUserManualToolStripMenuItem.Size = New System.Drawing.Size(273, 34)
        Me.OpenUserManualToolStripMenuItem.Text = "Open User Manual..."
        '
        'ReportABugToolStripMenuItem
        '
        Me.ReportABugToolStripMenuItem.Name = "ReportABugToolStripMenuItem"
        Me.ReportABugToolStripMenuItem.Size = New System.Drawing.Size(273, 34)
        Me.ReportABugToolStripMenuItem.Text = "Report a bug..."
        '
        'mnuHelp_CheckForUpdates
        '
        Me.mnuHelp_CheckForUpdates.Name = "mnuHelp_CheckForUpdates"
        Me.mnuHelp_CheckForUpdates.Size = New System.Drawing.Size(273, 34)
        Me.mnuHelp_CheckForUpdates.Text = "Check for updates..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(270, 6)
        '
        'AboutQuaridorToolStripMenuItem
        '
        Me.AboutQuaridorToolStripMenuItem.Name = "AboutQuaridorToolStripMenuItem"
        Me.AboutQuaridorToolStripMenuItem.Size = New System.Drawing.Size(273, 34)
        Me.AboutQuaridorToolStripMenuItem.Text = "About Quaridor"
        '
        'TimerMain
        '
        Me.TimerMain.Interval = 1000
        '
        'sbStatusBar
        '
        Me.sbStatusBar.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.sbStatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._sbStatusBar_Panel1, Me._sbStatusBar_Panel2, Me._sbStatusBar_Panel3})
        Me.sbStatusBar.Location = New System.Drawing.Point(0, 570)
        Me.sbStatusBar.Name = "sbStatusBar"
        Me.sbStatusBar.Padding = New System.Windows.Forms.Padding(1, 0, 18, 0)
        Me.sbStatusBar.Size = New System.Drawing.Size(816, 22)
        Me.sbStatusBar.TabIndex = 0
        '
        '_sbStatusBar_Panel1
        '
        Me._sbStatusBar_Panel1.AutoSize = False
        Me._sbStatusBar_Panel1.BackColor = System.Drawing.SystemColors.Window
        Me._sbStatusBar_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._sbStatusBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._sbStatusBar_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._sbStatusBar_Panel1.Name = "_sbStatusBar_Panel1"
        Me._sbStatusBar_Panel1.Size = New System.Drawing.Size(797, 22)
        Me._sbStatusBar_Panel1.Spring = True
        Me._sbStatusBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_sbStatusBar_Panel2
        '
        Me._sbStatusBar_Panel2.AutoSize = False
        Me._sbStatusBar_Panel2.BackColor = System.Drawing.SystemColors.Window
        Me._sbStatusBar_Panel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._sbStatusBar_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._sbStatusBar_Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me._sbStatusBar_Panel2.Name = "_sbStatusBar_Panel2"
        Me._sbStatusBar_Panel2.Size = New System.Drawing.Size(96, 22)
        Me._sbStatusBar_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_sbStatusBar_Panel3
        '
        Me._sbStatusBar_Panel3.AutoSize = False
        Me._sbStatusBar_Panel3.BackColor = System.Drawing.SystemColors.Window
        Me._sbStatusBar_Panel3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._sbStatusBar_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._sbStatusBar_Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me._sbStatusBar_Panel3.Name = "_sbStatusBar_Panel3"
        Me._sbStatusBar_Panel3.Size = New System.Drawing.Size(96, 22)
        Me._sbStatusBar_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbToolBar
        '
        Me.tbToolBar.ImageList = Me.imlToolbarIcons
        Me.tbToolBar.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tbToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._tbToolBar_New, Me._tbToolBar_Open, Me._tbToolBar_Save, Me._tbToolBar_Button4, Me._tbToolBar_Print, Me._tbToolBar_Button6, Me._tbToolBar_Cut, Me._tbToolBar_Copy, Me._tbToolBar_Past, Me._tbToolBar_Button10, Me._tbToolBar_About})
        Me.tbToolBar.Location = New System.Drawing.Point(0, 33)
        Me.tbToolBar.Name = "tbToolBar"
        Me.tbToolBar.Size = New System.Drawing.Size(816, 27)
        Me.tbToolBar.TabIndex = 1
        '
        'imlToolbarIcons
        '
        Me.imlToolbarIcons.ImageStream = CType(resources.GetObject("imlToolbarIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolbarIcons.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.imlToolbarIcons.Images.SetKeyName(0, "New")
        Me.imlToolbarIcons.Images.SetKeyName(1, "Open")
        Me.imlToolbarIcons.Images.SetKeyName(2, "Save")
        Me.imlToolbarIcons.Images.SetKeyName(3, "Print")
        Me.imlToolbarIcons.Images.SetKeyName(4, "Cut")
        Me.imlToolbarIcons.Images.SetKeyName(5, "Copy")
        Me.imlToolbarIcons.Images.SetKeyName(6, "Paste")
        Me.imlToolbarIcons.Images.SetKeyName(7, "Help")
        '
        '_tbToolBar_New
        '
        Me._tbToolBar_New.AutoSize = False
        Me._tbToolBar_New.ImageKey = "New"
        Me._tbToolBar_New.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._tbToolBar_New.Name = "_tbToolBar_New"
        Me._tbToolBar_New.Size = New System.Drawing.Size(24, 22)
        Me._tbToolBar_New.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._tbToolBar_New.ToolTipText = "New"
        '
        '_tbToolBar_Open
        '
        Me._tbToolBar_Open.AutoSize = False
        Me._tbToolBar_Open.ImageKey = "Open"
        Me._tbToolBar_Open.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._tbToolBar_Open.Name = "_tbToolBar_Open"
        Me._tbToolBar_Open.Size = New System.Drawing.Size(24, 22)
        Me._tbToolBar_Open.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._tbToolBar_Open.ToolTipText = "Open"
        '
        '_tbToolBar_Save
        '
        Me._tbToolBar_Save.AutoSize = False
        Me._tbToolBar_Save.ImageKey = "Save"
        Me._tbToolBar_Save.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._tbToolBar_Save.Name = "_tbToolBar_Save"
        Me._tbToolBar_Save.Size = New System.Drawing.Size(24, 22)
        Me._tbToolBar_Save.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._tbToolBar_Save.ToolTipText = "Save"
        '
        '_tbToolBar_Button4
        '
        Me._tbToolBar_Button4.AutoSize = False
        Me._tbToolBar_Button4.Name = "_tbToolBar_Button4"
        Me._tbToolBar_Button4.Size = New System.Drawing.Size(24, 22)
        '
        '_tbToolBar_Print
        '
        Me._tbToolBar_Print.AutoSize = False
        Me._tbToolBar_Print.ImageKey = "Print"
        Me._tbToolBar_Print.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._tbToolBar_Print.Name = "_tbToolBar_Print"
        Me._tbToolBar_Print.Size = New System.Drawing.Size(24, 22)
        Me._tbToolBar_Print.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._tbToolBar_Print.ToolTipText = "Print"
        Me._tbToolBar_Print.Visible = False
        '
        '_tbToolBar_Button6
        '
        Me._tbToolBar_Button6.AutoSize = False
        Me._tbToolBar_Button6.Name = "_tbToolBar_Button6"
        Me._tbToolBar_Button6.Size = New System.Drawing.Size(24, 22)
        Me._tbToolBar_Button6.Visible = False
        '
        '_tbToolBar_Cut
        '
        Me._tbToolBar_Cut.AutoSize = False
        Me._tbToolBar_Cut.ImageKey = "Cut"
        Me._tbToolBar_Cut.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._tbToolBar_Cut.Name = "_tbToolBar_Cut"
        Me._tbToolBar_Cut.Size = New System.Drawing.Size(24, 22)
        Me._tbToolBar_Cut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._tbToolBar_Cut.ToolTipText = "Cut"
        '
        '_tbToolBar_Copy
        '
        Me._tbToolBar_Copy.AutoSize = False
        Me._tbToolBar_Copy.ImageKey = "Copy"
        Me._tbToolBar_Copy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._tbToolBar_Copy.Name = "_tbToolBar_Copy"
        Me._tbToolBar_Copy.Size = New System.Drawing.Size(24, 22)
        Me._tbToolBar_Copy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._tbToolBar_Copy.ToolTipText = "Copy"
        '
        '_tbToolBar_Past
        '
        Me._tbToolBar_Past.AutoSize = False
        Me._tbToolBar_Past.ImageKey = "Paste"
        Me._tbToolBar_Past.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._tbToolBar_Past.Name = "_tbToolBar_Past"
        Me._tbToolBar_Past.Size = New System.Drawing.Size(24, 22)
        Me._tbToolBar_Past.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._tbToolBar_Past.ToolTipText = "Paste"
        '
        '_tbToolBar_Button10
        '
        Me._tbToolBar_Button10.AutoSize = False
        Me._tbToolBar_Button10.Name = "_tbToolBar_Button10"
        Me._tbToolBar_Button10.Size = New System.Drawing.Size(24, 22)
        '
        '_tbToolBar_About
        '
        Me._tbToolBar_About.AutoSize = False
        Me._tbToolBar_About.ImageKey = "Help"
        Me._tbToolBar_About.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._tbToolBar_About.Name = "_tbToolBar_About"
        Me._tbToolBar_About.Size = New System.Drawing.Size(24, 22)
        Me._tbToolBar_About.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._tbToolBar_About.ToolTipText = "About"
        '
        'dlgCommonDialogOpen
        '
        Me.dlgCommonDialogOpen.FileName = "OpenFileDialog1"
        '
        'dlgCommonDialogSave
        '
        Me.dlgCommonDialogSave.DefaultExt = "cydx"
        Me.dlgCommonDialogSave.FileName = "Project.cydx"
        '
        '_mnuHistFile_5
        '
        Me._mnuHistFile_5.Name = "_mnuHistFile_5"
        Me._mnuHistFile_5.Size = New System.Drawing.Size(311, 34)
        Me._mnuHistFile_5.Text = "file5"
        '
        '_mnuHistFile_6
        '
        Me._mnuHistFile_6.Name = "_mnuHistFile_6"
        Me._mnuHistFile_6.Size = New System.Drawing.Size(311, 34)
        Me._mnuHistFile_6.Text = "file6"
        '
        'frmGEN_Main
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(816, 592)
        Me.Controls.Add(Me.sbStatusBar)
        Me.Controls.Add(Me.tbToolBar)
        Me.Controls.Add(Me.mbMainMenuBar)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.mbMainMenuBar
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(496, 488)
        Me.Name = "frmGEN_Main"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "QUARIDOR"
        Me.mbMainMenuBar.ResumeLayout(False)
        Me.mbMainMenuBar.PerformLayout()
        Me.sbStatusBar.ResumeLayout(False)
        Me.sbStatusBar.PerformLayout()
        Me.tbToolBar.ResumeLayout(False)
        Me.tbToolBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
