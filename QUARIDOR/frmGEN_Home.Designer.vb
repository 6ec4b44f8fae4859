<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGEN_Home
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdRS232 As System.Windows.Forms.Button
    Public WithEvents cmdSartorius As System.Windows.Forms.Button
    Public WithEvents cmdMap As System.Windows.Forms.Button
    Public WithEvents cmdDTB As System.Windows.Forms.Button
    Public WithEvents frameDataBase As System.Windows.Forms.GroupBox
    Public WithEvents cmdKrSS As System.Windows.Forms.Button
    Public WithEvents cmdCentri As System.Windows.Forms.Button
    Public WithEvents cmdKrUSS As System.Windows.Forms.Button
    Public WithEvents cmdTPF As System.Windows.Forms.Button
    Public WithEvents frmTwoPhaseFlow As System.Windows.Forms.GroupBox
    Public WithEvents cmdPUR As System.Windows.Forms.Button
    Public WithEvents cmdPERM As System.Windows.Forms.Button
    Public WithEvents frameCoreAnalysis As System.Windows.Forms.GroupBox
    Public WithEvents _cmdDAQ_Centri_1 As System.Windows.Forms.Button
    Public WithEvents cmdATAP As System.Windows.Forms.Button
    Public WithEvents cmdLabCon As System.Windows.Forms.Button
    Public WithEvents cmdDarcyPress As System.Windows.Forms.Button
    Public WithEvents cmdPDOS As System.Windows.Forms.Button
    Public WithEvents cmdCuttings As System.Windows.Forms.Button
    Public WithEvents _cmdDAQ_Centri_0 As System.Windows.Forms.Button
    Public WithEvents cmdPMD As System.Windows.Forms.Button
    Public WithEvents frameDAQ As System.Windows.Forms.GroupBox
    Public WithEvents cmdLISS As System.Windows.Forms.Button
    Public WithEvents frameTools As System.Windows.Forms.GroupBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGEN_Home))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdRS232 = New System.Windows.Forms.Button
        Me.cmdSartorius = New System.Windows.Forms.Button
        Me.cmdMap = New System.Windows.Forms.Button
        Me.frameDataBase = New System.Windows.Forms.GroupBox
        Me.cmdDTB = New System.Windows.Forms.Button
        Me.frameCoreAnalysis = New System.Windows.Forms.GroupBox
        Me.lblBetaDisp = New System.Windows.Forms.Label
        Me.cmdDISP = New System.Windows.Forms.Button
        Me.cmdKrSS = New System.Windows.Forms.Button
        Me.cmdCentri = New System.Windows.Forms.Button
        Me.cmdKrUSS = New System.Windows.Forms.Button
        Me.cmdTPF = New System.Windows.Forms.Button
        Me.cmdPUR = New System.Windows.Forms.Button
        Me.cmdPERM = New System.Windows.Forms.Button
        Me.frmTwoPhaseFlow = New System.Windows.Forms.GroupBox
        Me.lblBetaEOR = New System.Windows.Forms.Label
        Me.cmdTPF_EOR = New System.Windows.Forms.Button
        Me.frameDAQ = New System.Windows.Forms.GroupBox
        Me.cmdDarcyCap = New System.Windows.Forms.Button
        Me.cmdPMD_Multi = New System.Windows.Forms.Button
        Me.cmdLabCon = New System.Windows.Forms.Button
        Me.cmdDarcyPress = New System.Windows.Forms.Button
        Me.cmdPDOS = New System.Windows.Forms.Button
        Me.cmdCuttings = New System.Windows.Forms.Button
        Me._cmdDAQ_Centri_0 = New System.Windows.Forms.Button
        Me.cmdPMD = New System.Windows.Forms.Button
        Me.cmdATAP = New System.Windows.Forms.Button
        Me._cmdDAQ_Centri_1 = New System.Windows.Forms.Button
        Me.frameTools = New System.Windows.Forms.GroupBox
        Me.cmdLISS = New System.Windows.Forms.Button
        Me.pctProject = New System.Windows.Forms.PictureBox
        Me.frameDataBase.SuspendLayout()
        Me.frameCoreAnalysis.SuspendLayout()
        Me.frmTwoPhaseFlow.SuspendLayout()
        Me.frameDAQ.SuspendLayout()
        Me.frameTools.SuspendLayout()
        CType(Me.pctProject, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdRS232
        '
        Me.cmdRS232.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRS232.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRS232.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRS232.Location = New System.Drawing.Point(673, 375)
        Me.cmdRS232.Name = "cmdRS232"
        Me.cmdRS232.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRS232.Size = New System.Drawing.Size(105, 25)
        Me.cmdRS232.TabIndex = 5
        Me.cmdRS232.TabStop = False
        Me.cmdRS232.Text = "RS232"
        Me.cmdRS232.UseVisualStyleBackColor = False
        '
        'cmdSartorius
        '
        Me.cmdSartorius.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSartorius.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSartorius.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSartorius.Location = New System.Drawing.Point(673, 404)
        Me.cmdSartorius.Name = "cmdSartorius"
        Me.cmdSartorius.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSartorius.Size = New System.Drawing.Size(105, 25)
        Me.cmdSartorius.TabIndex = 7
        Me.cmdSartorius.TabStop = False
        Me.cmdSartorius.Text = "sartorius"
        Me.cmdSartorius.UseVisualStyleBackColor = False
        '
        'cmdMap
        '
        Me.cmdMap.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMap.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMap.Enabled = False
        Me.cmdMap.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMap.Location = New System.Drawing.Point(761, 130)
        Me.cmdMap.Name = "cmdMap"
        Me.cmdMap.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMap.Size = New System.Drawing.Size(105, 25)
        Me.cmdMap.TabIndex = 3
        Me.cmdMap.TabStop = False
        Me.cmdMap.Text = "2D Maps"
        Me.cmdMap.UseVisualStyleBackColor = False
        '
        'frameDataBase
        '
        Me.frameDataBase.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.frameDataBase.Controls.Add(Me.cmdDTB)
        Me.frameDataBase.ForeColor = System.Drawing.Color.Black
        Me.frameDataBase.Location = New System.Drawing.Point(502, 404)
        Me.frameDataBase.Name = "frameDataBase"
        Me.frameDataBase.Padding = New System.Windows.Forms.Padding(0)
        Me.frameDataBase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameDataBase.Size = New System.Drawing.Size(153, 57)
        Me.frameDataBase.TabIndex = 6
        Me.frameDataBase.TabStop = False
        Me.frameDataBase.Text = "DataBase"
        '
        'cmdDTB
        '
        Me.cmdDTB.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDTB.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDTB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDTB.Location = New System.Drawing.Point(28, 16)
        Me.cmdDTB.Name = "cmdDTB"
        Me.cmdDTB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDTB.Size = New System.Drawing.Size(97, 25)
        Me.cmdDTB.TabIndex = 0
        Me.cmdDTB.TabStop = False
        Me.cmdDTB.Text = "DataBase"
        Me.cmdDTB.UseVisualStyleBackColor = False
        '
        'frameCoreAnalysis
        '
        Me.frameCoreAnalysis.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.frameCoreAnalysis.Controls.Add(Me.lblBetaDisp)
        Me.frameCoreAnalysis.Controls.Add(Me.cmdDISP)
        Me.frameCoreAnalysis.Controls.Add(Me.cmdKrSS)
        Me.frameCoreAnalysis.Controls.Add(Me.cmdCentri)
        Me.frameCoreAnalysis.Controls.Add(Me.cmdKrUSS)
        Me.frameCoreAnalysis.Controls.Add(Me.cmdTPF)
        Me.frameCoreAnalysis.Controls.Add(Me.cmdPUR)
        Me.frameCoreAnalysis.Controls.Add(Me.cmdPERM)
        Me.frameCoreAnalysis.Controls.Add(Me.frmTwoPhaseFlow)
        Me.frameCoreAnalysis.ForeColor = System.Drawing.Color.White
        Me.frameCoreAnalysis.Location = New System.Drawing.Point(8, 8)
        Me.frameCoreAnalysis.Name = "frameCoreAnalysis"
        Me.frameCoreAnalysis.Padding = New System.Windows.Forms.Padding(0)
        Me.frameCoreAnalysis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameCoreAnalysis.Size = New System.Drawing.Size(169, 342)
        Me.frameCoreAnalysis.TabIndex = 0
        Me.frameCoreAnalysis.TabStop = False
        Me.frameCoreAnalysis.Text = "Core Analysis"
        '
        'lblBetaDisp
        '
        Me.lblBetaDisp.AutoSize = True
        Me.lblBetaDisp.BackColor = System.Drawing.SystemColors.Control
        Me.lblBetaDisp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBetaDisp.ForeColor = System.Drawing.Color.Red
        Me.lblBetaDisp.Location = New System.Drawing.Point(110, 95)
        Me.lblBetaDisp.Name = "lblBetaDisp"
        Me.lblBetaDisp.Size = New System.Drawing.Size(38, 16)
        Me.lblBetaDisp.TabIndex = 3
        Me.lblBetaDisp.Text = "eval"
        Me.lblBetaDisp.Visible = False
        '
        'cmdDISP
        '
        Me.cmdDISP.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDISP.ForeColor = System.Drawing.Color.Black
        Me.cmdDISP.Location = New System.Drawing.Point(10, 90)
        Me.cmdDISP.Name = "cmdDISP"
        Me.cmdDISP.Size = New System.Drawing.Size(149, 25)
        Me.cmdDISP.TabIndex = 2
        Me.cmdDISP.Text = "Dispersion"
        Me.cmdDISP.UseVisualStyleBackColor = False
        '
        'cmdKrSS
        '
        Me.cmdKrSS.BackColor = System.Drawing.SystemColors.Control
        Me.cmdKrSS.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdKrSS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdKrSS.Location = New System.Drawing.Point(10, 181)
        Me.cmdKrSS.Name = "cmdKrSS"
        Me.cmdKrSS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKrSS.Size = New System.Drawing.Size(149, 25)
        Me.cmdKrSS.TabIndex = 5
        Me.cmdKrSS.Text = "Kr/Pc 2 fluids injected"
        Me.cmdKrSS.UseVisualStyleBackColor = False
        '
        'cmdCentri
        '
        Me.cmdCentri.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCentri.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCentri.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCentri.Location = New System.Drawing.Point(10, 216)
        Me.cmdCentri.Name = "cmdCentri"
        Me.cmdCentri.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCentri.Size = New System.Drawing.Size(149, 25)
        Me.cmdCentri.TabIndex = 6
        Me.cmdCentri.Text = "Centrifuge Kr Pc"
        Me.cmdCentri.UseVisualStyleBackColor = False
        '
        'cmdKrUSS
        '
        Me.cmdKrUSS.BackColor = System.Drawing.SystemColors.Control
        Me.cmdKrUSS.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdKrUSS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdKrUSS.Location = New System.Drawing.Point(10, 146)
        Me.cmdKrUSS.Name = "cmdKrUSS"
        Me.cmdKrUSS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKrUSS.Size = New System.Drawing.Size(149, 25)
        Me.cmdKrUSS.TabIndex = 4
        Me.cmdKrUSS.Text = "Kr/Pc 1 fluid injected"
        Me.cmdKrUSS.UseVisualStyleBackColor = False
        '
        'cmdTPF
        '
        Me.cmdTPF.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTPF.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTPF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTPF.Location = New System.Drawing.Point(10, 250)
        Me.cmdTPF.Name = "cmdTPF"
        Me.cmdTPF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTPF.Size = New System.Drawing.Size(149, 25)
        Me.cmdTPF.TabIndex = 7
        Me.cmdTPF.Text = "Two Phase Flow"
        Me.cmdTPF.UseVisualStyleBackColor = False
        '
        'cmdPUR
        '
        Me.cmdPUR.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPUR.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPUR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPUR.Location = New System.Drawing.Point(10, 24)
        Me.cmdPUR.Name = "cmdPUR"
        Me.cmdPUR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPUR.Size = New System.Drawing.Size(149, 25)
        Me.cmdPUR.TabIndex = 0
        Me.cmdPUR.Text = "Pc && Pore Size Distribution"
        Me.cmdPUR.UseVisualStyleBackColor = False
        '
        'cmdPERM
        '
        Me.cmdPERM.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPERM.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPERM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPERM.Location = New System.Drawing.Point(10, 56)
        Me.cmdPERM.Name = "cmdPERM"
        Me.cmdPERM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPERM.Size = New System.Drawing.Size(149, 25)
        Me.cmdPERM.TabIndex = 1
        Me.cmdPERM.Text = "Permeability"
        Me.cmdPERM.UseVisualStyleBackColor = False
        '
        'frmTwoPhaseFlow
        '
        Me.frmTwoPhaseFlow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.frmTwoPhaseFlow.Controls.Add(Me.lblBetaEOR)
        Me.frmTwoPhaseFlow.Controls.Add(Me.cmdTPF_EOR)
        Me.frmTwoPhaseFlow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmTwoPhaseFlow.Location = New System.Drawing.Point(4, 122)
        Me.frmTwoPhaseFlow.Name = "frmTwoPhaseFlow"
        Me.frmTwoPhaseFlow.Padding = New System.Windows.Forms.Padding(0)
        Me.frmTwoPhaseFlow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmTwoPhaseFlow.Size = New System.Drawing.Size(162, 217)
        Me.frmTwoPhaseFlow.TabIndex = 8
        Me.frmTwoPhaseFlow.TabStop = False
        Me.frmTwoPhaseFlow.Text = "Two Phase FLow"
        '
        'lblBetaEOR
        '
        Me.lblBetaEOR.AutoSize = True
        Me.lblBetaEOR.BackColor = System.Drawing.SystemColors.Control
        Me.lblBetaEOR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBetaEOR.ForeColor = System.Drawing.Color.Red
        Me.lblBetaEOR.Location = New System.Drawing.Point(106, 189)
        Me.lblBetaEOR.Name = "lblBetaEOR"
        Me.lblBetaEOR.Size = New System.Drawing.Size(38, 16)
        Me.lblBetaEOR.TabIndex = 1
        Me.lblBetaEOR.Text = "eval"
        Me.lblBetaEOR.Visible = False
        '
        'cmdTPF_EOR
        '
        Me.cmdTPF_EOR.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTPF_EOR.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTPF_EOR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTPF_EOR.Location = New System.Drawing.Point(5, 160)
        Me.cmdTPF_EOR.Name = "cmdTPF_EOR"
        Me.cmdTPF_EOR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTPF_EOR.Size = New System.Drawing.Size(149, 49)
        Me.cmdTPF_EOR.TabIndex = 0
        Me.cmdTPF_EOR.Text = "Two Phase Flow with EOR"
        Me.cmdTPF_EOR.UseVisualStyleBackColor = False
        '
        'frameDAQ
        '
        Me.frameDAQ.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.frameDAQ.Controls.Add(Me.cmdDarcyCap)
        Me.frameDAQ.Controls.Add(Me.cmdPMD_Multi)
        Me.frameDAQ.Controls.Add(Me.cmdLabCon)
        Me.frameDAQ.Controls.Add(Me.cmdDarcyPress)
        Me.frameDAQ.Controls.Add(Me.cmdPDOS)
        Me.frameDAQ.Controls.Add(Me.cmdCuttings)
        Me.frameDAQ.Controls.Add(Me._cmdDAQ_Centri_0)
        Me.frameDAQ.Controls.Add(Me.cmdPMD)
        Me.frameDAQ.ForeColor = System.Drawing.Color.White
        Me.frameDAQ.Location = New System.Drawing.Point(502, 8)
        Me.frameDAQ.Name = "frameDAQ"
        Me.frameDAQ.Padding = New System.Windows.Forms.Padding(0)
        Me.frameDAQ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameDAQ.Size = New System.Drawing.Size(169, 287)
        Me.frameDAQ.TabIndex = 1
        Me.frameDAQ.TabStop = False
        Me.frameDAQ.Text = "Data Acquisition"
        '
        'cmdDarcyCap
        '
        Me.cmdDarcyCap.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDarcyCap.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDarcyCap.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDarcyCap.Location = New System.Drawing.Point(16, 148)
        Me.cmdDarcyCap.Name = "cmdDarcyCap"
        Me.cmdDarcyCap.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDarcyCap.Size = New System.Drawing.Size(137, 25)
        Me.cmdDarcyCap.TabIndex = 8
        Me.cmdDarcyCap.Text = "DarcyCap"
        Me.cmdDarcyCap.UseVisualStyleBackColor = False
        '
        'cmdPMD_Multi
        '
        Me.cmdPMD_Multi.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPMD_Multi.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPMD_Multi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPMD_Multi.Location = New System.Drawing.Point(16, 214)
        Me.cmdPMD_Multi.Name = "cmdPMD_Multi"
        Me.cmdPMD_Multi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPMD_Multi.Size = New System.Drawing.Size(137, 25)
        Me.cmdPMD_Multi.TabIndex = 5
        Me.cmdPMD_Multi.Text = "PMD-1608FS (multi)"
        Me.cmdPMD_Multi.UseVisualStyleBackColor = False
        '
        'cmdLabCon
        '
        Me.cmdLabCon.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLabCon.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLabCon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLabCon.Location = New System.Drawing.Point(16, 247)
        Me.cmdLabCon.Name = "cmdLabCon"
        Me.cmdLabCon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLabCon.Size = New System.Drawing.Size(137, 25)
        Me.cmdLabCon.TabIndex = 6
        Me.cmdLabCon.Text = "LabCon"
        Me.cmdLabCon.UseVisualStyleBackColor = False
        '
        'cmdDarcyPress
        '
        Me.cmdDarcyPress.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDarcyPress.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDarcyPress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDarcyPress.Location = New System.Drawing.Point(16, 49)
        Me.cmdDarcyPress.Name = "cmdDarcyPress"
        Me.cmdDarcyPress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDarcyPress.Size = New System.Drawing.Size(137, 25)
        Me.cmdDarcyPress.TabIndex = 1
        Me.cmdDarcyPress.Text = "DARCYPRESS"
        Me.cmdDarcyPress.UseVisualStyleBackColor = False
        '
        'cmdPDOS
        '
        Me.cmdPDOS.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPDOS.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPDOS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPDOS.Location = New System.Drawing.Point(16, 82)
        Me.cmdPDOS.Name = "cmdPDOS"
        Me.cmdPDOS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPDOS.Size = New System.Drawing.Size(137, 25)
        Me.cmdPDOS.TabIndex = 2
        Me.cmdPDOS.Text = "PDOS"
        Me.cmdPDOS.UseVisualStyleBackColor = False
        '
        'cmdCuttings
        '
        Me.cmdCuttings.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCuttings.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCuttings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCuttings.Location = New System.Drawing.Point(16, 16)
        Me.cmdCuttings.Name = "cmdCuttings"
        Me.cmdCuttings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCuttings.Size = New System.Drawing.Size(137, 25)
        Me.cmdCuttings.TabIndex = 0
        Me.cmdCuttings.Text = "DARCYLOG"
        Me.cmdCuttings.UseVisualStyleBackColor = False
        '
        '_cmdDAQ_Centri_0
        '
        Me._cmdDAQ_Centri_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDAQ_Centri_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDAQ_Centri_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDAQ_Centri_0.Location = New System.Drawing.Point(16, 115)
        Me._cmdDAQ_Centri_0.Name = "_cmdDAQ_Centri_0"
        Me._cmdDAQ_Centri_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDAQ_Centri_0.Size = New System.Drawing.Size(137, 25)
        Me._cmdDAQ_Centri_0.TabIndex = 3
        Me._cmdDAQ_Centri_0.Text = "Centri Video"
        Me._cmdDAQ_Centri_0.UseVisualStyleBackColor = False
        '
        'cmdPMD
        '
        Me.cmdPMD.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPMD.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPMD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPMD.Location = New System.Drawing.Point(16, 181)
        Me.cmdPMD.Name = "cmdPMD"
        Me.cmdPMD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPMD.Size = New System.Drawing.Size(137, 25)
        Me.cmdPMD.TabIndex = 4
        Me.cmdPMD.Text = "PMD-1608FS"
        Me.cmdPMD.UseVisualStyleBackColor = False
        '
        'cmdATAP
        '
        Me.cmdATAP.BackColor = System.Drawing.SystemColors.Control
        Me.cmdATAP.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdATAP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdATAP.Location = New System.Drawing.Point(761, 310)
        Me.cmdATAP.Name = "cmdATAP"
        Me.cmdATAP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdATAP.Size = New System.Drawing.Size(137, 25)
        Me.cmdATAP.TabIndex = 7
        Me.cmdATAP.TabStop = False
        Me.cmdATAP.Text = "ResCon"
        Me.cmdATAP.UseVisualStyleBackColor = False
        Me.cmdATAP.Visible = False
        '
        '_cmdDAQ_Centri_1
        '
        Me._cmdDAQ_Centri_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDAQ_Centri_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDAQ_Centri_1.Enabled = False
        Me._cmdDAQ_Centri_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDAQ_Centri_1.Location = New System.Drawing.Point(761, 98)
        Me._cmdDAQ_Centri_1.Name = "_cmdDAQ_Centri_1"
        Me._cmdDAQ_Centri_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDAQ_Centri_1.Size = New System.Drawing.Size(137, 25)
        Me._cmdDAQ_Centri_1.TabIndex = 2
        Me._cmdDAQ_Centri_1.TabStop = False
        Me._cmdDAQ_Centri_1.Text = "Centri Capa"
        Me._cmdDAQ_Centri_1.UseVisualStyleBackColor = False
        Me._cmdDAQ_Centri_1.Visible = False
        '
        'frameTools
        '
        Me.frameTools.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.frameTools.Controls.Add(Me.cmdLISS)
        Me.frameTools.ForeColor = System.Drawing.Color.White
        Me.frameTools.Location = New System.Drawing.Point(502, 301)
        Me.frameTools.Name = "frameTools"
        Me.frameTools.Padding = New System.Windows.Forms.Padding(0)
        Me.frameTools.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameTools.Size = New System.Drawing.Size(169, 46)
        Me.frameTools.TabIndex = 4
        Me.frameTools.TabStop = False
        Me.frameTools.Text = "Tools"
        '
        'cmdLISS
        '
        Me.cmdLISS.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLISS.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLISS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLISS.Location = New System.Drawing.Point(15, 16)
        Me.cmdLISS.Name = "cmdLISS"
        Me.cmdLISS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLISS.Size = New System.Drawing.Size(137, 25)
        Me.cmdLISS.TabIndex = 0
        Me.cmdLISS.Text = "Curve Fitting"
        Me.cmdLISS.UseVisualStyleBackColor = False
        '
        'pctProject
        '
        Me.pctProject.Location = New System.Drawing.Point(191, 30)
        Me.pctProject.Name = "pctProject"
        Me.pctProject.Size = New System.Drawing.Size(300, 300)
        Me.pctProject.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pctProject.TabIndex = 20
        Me.pctProject.TabStop = False
        '
        'frmGEN_Home
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1065, 497)
        Me.Controls.Add(Me.frameTools)
        Me.Controls.Add(Me._cmdDAQ_Centri_1)
        Me.Controls.Add(Me.cmdATAP)
        Me.Controls.Add(Me.pctProject)
        Me.Controls.Add(Me.cmdRS232)
        Me.Controls.Add(Me.cmdSartorius)
        Me.Controls.Add(Me.cmdMap)
        Me.Controls.Add(Me.frameDataBase)
        Me.Controls.Add(Me.frameCoreAnalysis)
        Me.Controls.Add(Me.frameDAQ)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(71, 73)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGEN_Home"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New Project"
        Me.frameDataBase.ResumeLayout(False)
        Me.frameCoreAnalysis.ResumeLayout(False)
        Me.frameCoreAnalysis.PerformLayout()
        Me.frmTwoPhaseFlow.ResumeLayout(False)
        Me.frmTwoPhaseFlow.PerformLayout()
        Me.frameDAQ.ResumeLayout(False)
        Me.frameTools.ResumeLayout(False)
        CType(Me.pctProject, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cmdDISP As System.Windows.Forms.Button
    Public WithEvents cmdTPF_EOR As System.Windows.Forms.Button
    Private WithEvents pctProject As System.Windows.Forms.PictureBox
    Private WithEvents lblBetaDisp As System.Windows.Forms.Label
    Private WithEvents lblBetaEOR As System.Windows.Forms.Label
    Public WithEvents cmdPMD_Multi As System.Windows.Forms.Button
    Public WithEvents cmdDarcyCap As System.Windows.Forms.Button

End Class
