<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGEN_MenuPopup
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents mnuEditCut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditPaste As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditDelete As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuEditInserLignebefore As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuEditInserLigneafter As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditSupLigne As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuUndoAllMoves As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuUndoRedMoves As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuUndoBleuMoves As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSimToData As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuTables As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFullWindow As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuAutoScale As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditGraphXY As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFormatX As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFormatY As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFormatYFinal As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditInterpolTable As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
		Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuEditCut = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuEditCopy = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuEditPaste = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuEditDelete = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuEditInserLignebefore = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuEditInserLigneafter = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuEditSupLigne = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuEditGraphXY = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuUndoAllMoves = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuUndoRedMoves = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuUndoBleuMoves = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuSimToData = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuTables = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuFullWindow = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuAutoScale = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuEditInterpolTable = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuFormatX = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuFormatY = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuFormatYFinal = New System.Windows.Forms.ToolStripMenuItem()
		Me.MainMenu1.SuspendLayout()
		Me.SuspendLayout()
		'
		'MainMenu1
		'
		Me.MainMenu1.ImageScalingSize = New System.Drawing.Size(20, 20)
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEdit, Me.mnuEditGraphXY, Me.mnuEditInterpolTable})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
		Me.MainMenu1.Size = New System.Drawing.Size(427, 28)
		Me.MainMenu1.TabIndex = 0
		'
		'mnuEdit
		'
		Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditCut, Me.mnuEditCopy, Me.mnuEditPaste, Me.mnuEditDelete, Me.MnuEditInserLignebefore, Me.MnuEditInserLigneafter, Me.mnuEditSupLigne})
		Me.mnuEdit.Name = "mnuEdit"
		Me.mnuEdit.Size = New System.Drawing.Size(47, 24)
		Me.mnuEdit.Text = "&Edit"
		'
		'mnuEditCut
		'
		Me.mnuEditCut.Name = "mnuEditCut"
		Me.mnuEditCut.Size = New System.Drawing.Size(208, 26)
		Me.mnuEditCut.Text = "&Cut"
		'
		'mnuEditCopy
		'
		Me.mnuEditCopy.Name = "mnuEditCopy"
		Me.mnuEditCopy.Size = New System.Drawing.Size(208, 26)
		Me.mnuEditCopy.Text = "&Copy"
		'
		'mnuEditPaste
		'
		Me.mnuEditPaste.Name = "mnuEditPaste"
		Me.mnuEditPaste.Size = New System.Drawing.Size(208, 26)
		Me.mnuEditPaste.Text = "&Paste"
		'
		'mnuEditDelete
		'
		Me.mnuEditDelete.Name = "mnuEditDelete"
		Me.mnuEditDelete.Size = New System.Drawing.Size(208, 26)
		Me.mnuEditDelete.Text = "&Del"
		'
		'MnuEditInserLignebefore
		'
		Me.MnuEditInserLignebefore.Name = "MnuEditInserLignebefore"
		Me.MnuEditInserLignebefore.Size = New System.Drawing.Size(208, 26)
		Me.MnuEditInserLignebefore.Text = "&Insert a line before"
		'
		'MnuEditInserLigneafter
		'
		Me.MnuEditInserLigneafter.Name = "MnuEditInserLigneafter"
		Me.MnuEditInserLigneafter.Size = New System.Drawing.Size(208, 26)
		Me.MnuEditInserLigneafter.Text = "&Insert a line after"
		'
		'mnuEditSupLigne
		'
		Me.mnuEditSupLigne.Name = "mnuEditSupLigne"
		Me.mnuEditSupLigne.Size = New System.Drawing.Size(208, 26)
		Me.mnuEditSupLigne.Text = "&Remove Line(s)"
		'
		'mnuEditGraphXY
		'
		Me.mnuEditGraphXY.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUndoAllMoves, Me.mnuUndoRedMoves, Me.mnuUndoBleuMoves, Me.mnuSimToData, Me.mnuTables, Me.mnuFullWindow, Me.mnuAutoScale})
		Me.mnuEditGraphXY.Name = "mnuEditGraphXY"
		Me.mnuEditGraphXY.Size = New System.Drawing.Size(112, 24)
		Me.mnuEditGraphXY.Text = "&Edit Graph XY"
		'
		'mnuUndoAllMoves
		'
		Me.mnuUndoAllMoves.Name = "mnuUndoAllMoves"
		Me.mnuUndoAllMoves.Size = New System.Drawing.Size(252, 26)
		Me.mnuUndoAllMoves.Text = "&Undo all moves"
		'
		'mnuUndoRedMoves
		'
		Me.mnuUndoRedMoves.Name = "mnuUndoRedMoves"
		Me.mnuUndoRedMoves.Size = New System.Drawing.Size(252, 26)
		Me.mnuUndoRedMoves.Text = "&Undo red moves"
		'
		'mnuUndoBleuMoves
		'
		Me.mnuUndoBleuMoves.Name = "mnuUndoBleuMoves"
		Me.mnuUndoBleuMoves.Size = New System.Drawing.Size(252, 26)
		Me.mnuUndoBleuMoves.Text = "&Undo blue moves"
		'
		'mnuSimToData
		'
		Me.mnuSimToData.Name = "mnuSimToData"
		Me.mnuSimToData.Size = New System.Drawing.Size(252, 26)
		Me.mnuSimToData.Text = "&Simulation to data points"
		'
		'mnuTables
		'
		Me.mnuTables.Name = "mnuTables"
		Me.mnuTables.Size = New System.Drawing.Size(252, 26)
		Me.mnuTables.Text = "&Tables"
		'
		'mnuFullWindow
		'
		Me.mnuFullWindow.Name = "mnuFullWindow"
		Me.mnuFullWindow.Size = New System.Drawing.Size(252, 26)
		Me.mnuFullWindow.Text = "&Full window"
		'
		'mnuAutoScale
		'
		Me.mnuAutoScale.Name = "mnuAutoScale"
		Me.mnuAutoScale.Size = New System.Drawing.Size(252, 26)
		Me.mnuAutoScale.Text = "&Auto scale"
		'
		'mnuEditInterpolTable
		'
		Me.mnuEditInterpolTable.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFormatX, Me.mnuFormatY, Me.mnuFormatYFinal})
		Me.mnuEditInterpolTable.Name = "mnuEditInterpolTable"
		Me.mnuEditInterpolTable.Size = New System.Drawing.Size(86, 24)
		Me.mnuEditInterpolTable.Text = "&Edit Table"
		'
		'mnuFormatX
		'
		Me.mnuFormatX.Name = "mnuFormatX"
		Me.mnuFormatX.Size = New System.Drawing.Size(209, 26)
		Me.mnuFormatX.Text = "&Column X format"
		'
		'mnuFormatY
		'
		Me.mnuFormatY.Name = "mnuFormatY"
		Me.mnuFormatY.Size = New System.Drawing.Size(209, 26)
		Me.mnuFormatY.Text = "&Column Y format"
		'
		'mnuFormatYFinal
		'
		Me.mnuFormatYFinal.Name = "mnuFormatYFinal"
		Me.mnuFormatYFinal.Size = New System.Drawing.Size(209, 26)
		Me.mnuFormatYFinal.Text = "&Final values format"
		'
		'frmGEN_MenuPopup
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(427, 146)
		Me.Controls.Add(Me.MainMenu1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Location = New System.Drawing.Point(11, 27)
		Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.MinimizeBox = False
		Me.Name = "frmGEN_MenuPopup"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Form1"
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
