<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDISP_Stratified
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDISP_Stratified))
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Me.frmEdit = New System.Windows.Forms.GroupBox
        Me.cmdEffluent_for_G = New System.Windows.Forms.Button
        Me.cmdEditCollapsedProfiles = New System.Windows.Forms.Button
        Me.frmParameters = New System.Windows.Forms.GroupBox
        Me.Pict_x_Vt = New System.Windows.Forms.PictureBox
        Me.cmdCalculationEffluent = New System.Windows.Forms.Button
        Me.lbl_ListView_Profiles = New System.Windows.Forms.Label
        Me.ListView_Profiles = New System.Windows.Forms.ListView
        Me.cmdCalculationProfiles = New System.Windows.Forms.Button
        Me.lbl_Parameters_Info = New System.Windows.Forms.Label
        Me.txt_beta_Strati = New System.Windows.Forms.TextBox
        Me.lbl_beta_Strati = New System.Windows.Forms.Label
        Me.cmdValidate = New System.Windows.Forms.Button
        Me.frameViewGraphs = New System.Windows.Forms.GroupBox
        Me.check_graph_profiles_from_G_k = New System.Windows.Forms.CheckBox
        Me.check_graph_collapsed_profiles = New System.Windows.Forms.CheckBox
        Me.check_graph_G_k = New System.Windows.Forms.CheckBox
        Me.frmEdit.SuspendLayout()
        Me.frmParameters.SuspendLayout()
        CType(Me.Pict_x_Vt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frameViewGraphs.SuspendLayout()
        Me.SuspendLayout()
        '
        'frmEdit
        '
        Me.frmEdit.Controls.Add(Me.cmdEffluent_for_G)
        Me.frmEdit.Controls.Add(Me.cmdEditCollapsedProfiles)
        Me.frmEdit.Location = New System.Drawing.Point(12, 260)
        Me.frmEdit.Name = "frmEdit"
        Me.frmEdit.Size = New System.Drawing.Size(245, 66)
        Me.frmEdit.TabIndex = 0
        Me.frmEdit.TabStop = False
        Me.frmEdit.Text = "edit effluent and/or profiles versus x^beta/Vt"
        '
        'cmdEffluent_for_G
        '
        Me.cmdEffluent_for_G.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdEffluent_for_G.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEffluent_for_G.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEffluent_for_G.Location = New System.Drawing.Point(145, 23)
        Me.cmdEffluent_for_G.Name = "cmdEffluent_for_G"
        Me.cmdEffluent_for_G.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEffluent_for_G.Size = New System.Drawing.Size(76, 35)
        Me.cmdEffluent_for_G.TabIndex = 1
        Me.cmdEffluent_for_G.Tag = "12"
        Me.cmdEffluent_for_G.Text = "Effluent"
        Me.cmdEffluent_for_G.UseVisualStyleBackColor = False
        '
        'cmdEditCollapsedProfiles
        '
        Me.cmdEditCollapsedProfiles.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdEditCollapsedProfiles.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEditCollapsedProfiles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditCollapsedProfiles.Location = New System.Drawing.Point(17, 23)
        Me.cmdEditCollapsedProfiles.Name = "cmdEditCollapsedProfiles"
        Me.cmdEditCollapsedProfiles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEditCollapsedProfiles.Size = New System.Drawing.Size(76, 35)
        Me.cmdEditCollapsedProfiles.TabIndex = 0
        Me.cmdEditCollapsedProfiles.Tag = "11"
        Me.cmdEditCollapsedProfiles.Text = "collapsed profiles"
        Me.cmdEditCollapsedProfiles.UseVisualStyleBackColor = False
        '
        'frmParameters
        '
        Me.frmParameters.Controls.Add(Me.Pict_x_Vt)
        Me.frmParameters.Controls.Add(Me.cmdCalculationEffluent)
        Me.frmParameters.Controls.Add(Me.lbl_ListView_Profiles)
        Me.frmParameters.Controls.Add(Me.ListView_Profiles)
        Me.frmParameters.Controls.Add(Me.cmdCalculationProfiles)
        Me.frmParameters.Controls.Add(Me.lbl_Parameters_Info)
        Me.frmParameters.Controls.Add(Me.txt_beta_Strati)
        Me.frmParameters.Controls.Add(Me.lbl_beta_Strati)
        Me.frmParameters.Location = New System.Drawing.Point(12, 12)
        Me.frmParameters.Name = "frmParameters"
        Me.frmParameters.Size = New System.Drawing.Size(245, 247)
        Me.frmParameters.TabIndex = 2
        Me.frmParameters.TabStop = False
        '
        'Pict_x_Vt
        '
        Me.Pict_x_Vt.Image = CType(resources.GetObject("Pict_x_Vt.Image"), System.Drawing.Image)
        Me.Pict_x_Vt.Location = New System.Drawing.Point(145, 17)
        Me.Pict_x_Vt.Name = "Pict_x_Vt"
        Me.Pict_x_Vt.Size = New System.Drawing.Size(60, 40)
        Me.Pict_x_Vt.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pict_x_Vt.TabIndex = 11
        Me.Pict_x_Vt.TabStop = False
        '
        'cmdCalculationEffluent
        '
        Me.cmdCalculationEffluent.Location = New System.Drawing.Point(132, 206)
        Me.cmdCalculationEffluent.Name = "cmdCalculationEffluent"
        Me.cmdCalculationEffluent.Size = New System.Drawing.Size(84, 34)
        Me.cmdCalculationEffluent.TabIndex = 6
        Me.cmdCalculationEffluent.Tag = "12"
        Me.cmdCalculationEffluent.Text = "effluent data calculation"
        Me.cmdCalculationEffluent.UseVisualStyleBackColor = True
        '
        'lbl_ListView_Profiles
        '
        Me.lbl_ListView_Profiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ListView_Profiles.Location = New System.Drawing.Point(6, 60)
        Me.lbl_ListView_Profiles.Name = "lbl_ListView_Profiles"
        Me.lbl_ListView_Profiles.Size = New System.Drawing.Size(100, 13)
        Me.lbl_ListView_Profiles.TabIndex = 3
        Me.lbl_ListView_Profiles.Text = "Profiles to use"
        '
        'ListView_Profiles
        '
        Me.ListView_Profiles.CheckBoxes = True
        ListViewItem1.StateImageIndex = 0
        Me.ListView_Profiles.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.ListView_Profiles.Location = New System.Drawing.Point(9, 76)
        Me.ListView_Profiles.Name = "ListView_Profiles"
        Me.ListView_Profiles.Size = New System.Drawing.Size(225, 106)
        Me.ListView_Profiles.TabIndex = 4
        Me.ListView_Profiles.UseCompatibleStateImageBehavior = False
        Me.ListView_Profiles.View = System.Windows.Forms.View.List
        '
        'cmdCalculationProfiles
        '
        Me.cmdCalculationProfiles.Location = New System.Drawing.Point(17, 206)
        Me.cmdCalculationProfiles.Name = "cmdCalculationProfiles"
        Me.cmdCalculationProfiles.Size = New System.Drawing.Size(76, 34)
        Me.cmdCalculationProfiles.TabIndex = 2
        Me.cmdCalculationProfiles.Tag = "11"
        Me.cmdCalculationProfiles.Text = "profiles data calculation"
        Me.cmdCalculationProfiles.UseVisualStyleBackColor = True
        '
        'lbl_Parameters_Info
        '
        Me.lbl_Parameters_Info.Location = New System.Drawing.Point(7, 185)
        Me.lbl_Parameters_Info.Name = "lbl_Parameters_Info"
        Me.lbl_Parameters_Info.Size = New System.Drawing.Size(209, 18)
        Me.lbl_Parameters_Info.TabIndex = 5
        Me.lbl_Parameters_Info.Text = "any change will erase data edition"
        '
        'txt_beta_Strati
        '
        Me.txt_beta_Strati.Location = New System.Drawing.Point(50, 17)
        Me.txt_beta_Strati.Name = "txt_beta_Strati"
        Me.txt_beta_Strati.Size = New System.Drawing.Size(50, 20)
        Me.txt_beta_Strati.TabIndex = 0
        '
        'lbl_beta_Strati
        '
        Me.lbl_beta_Strati.Location = New System.Drawing.Point(6, 19)
        Me.lbl_beta_Strati.Name = "lbl_beta_Strati"
        Me.lbl_beta_Strati.Size = New System.Drawing.Size(60, 16)
        Me.lbl_beta_Strati.TabIndex = 1
        Me.lbl_beta_Strati.Text = "beta"
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(284, 12)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(89, 25)
        Me.cmdValidate.TabIndex = 1
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'frameViewGraphs
        '
        Me.frameViewGraphs.Controls.Add(Me.check_graph_profiles_from_G_k)
        Me.frameViewGraphs.Controls.Add(Me.check_graph_collapsed_profiles)
        Me.frameViewGraphs.Controls.Add(Me.check_graph_G_k)
        Me.frameViewGraphs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frameViewGraphs.Location = New System.Drawing.Point(12, 329)
        Me.frameViewGraphs.Name = "frameViewGraphs"
        Me.frameViewGraphs.Size = New System.Drawing.Size(245, 63)
        Me.frameViewGraphs.TabIndex = 3
        Me.frameViewGraphs.TabStop = False
        Me.frameViewGraphs.Text = "graphs"
        '
        'check_graph_profiles_from_G_k
        '
        Me.check_graph_profiles_from_G_k.BackColor = System.Drawing.SystemColors.Control
        Me.check_graph_profiles_from_G_k.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_graph_profiles_from_G_k.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check_graph_profiles_from_G_k.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check_graph_profiles_from_G_k.Location = New System.Drawing.Point(121, 19)
        Me.check_graph_profiles_from_G_k.Name = "check_graph_profiles_from_G_k"
        Me.check_graph_profiles_from_G_k.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.check_graph_profiles_from_G_k.Size = New System.Drawing.Size(118, 16)
        Me.check_graph_profiles_from_G_k.TabIndex = 2
        Me.check_graph_profiles_from_G_k.Tag = "14"
        Me.check_graph_profiles_from_G_k.Text = "calculated profiles"
        Me.check_graph_profiles_from_G_k.UseVisualStyleBackColor = False
        '
        'check_graph_collapsed_profiles
        '
        Me.check_graph_collapsed_profiles.BackColor = System.Drawing.SystemColors.Control
        Me.check_graph_collapsed_profiles.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_graph_collapsed_profiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check_graph_collapsed_profiles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check_graph_collapsed_profiles.Location = New System.Drawing.Point(5, 19)
        Me.check_graph_collapsed_profiles.Name = "check_graph_collapsed_profiles"
        Me.check_graph_collapsed_profiles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.check_graph_collapsed_profiles.Size = New System.Drawing.Size(107, 16)
        Me.check_graph_collapsed_profiles.TabIndex = 0
        Me.check_graph_collapsed_profiles.Tag = "11"
        Me.check_graph_collapsed_profiles.Text = "collapsed profiles"
        Me.check_graph_collapsed_profiles.UseVisualStyleBackColor = False
        '
        'check_graph_G_k
        '
        Me.check_graph_G_k.BackColor = System.Drawing.SystemColors.Control
        Me.check_graph_G_k.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_graph_G_k.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check_graph_G_k.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check_graph_G_k.Location = New System.Drawing.Point(5, 42)
        Me.check_graph_G_k.Name = "check_graph_G_k"
        Me.check_graph_G_k.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.check_graph_G_k.Size = New System.Drawing.Size(107, 16)
        Me.check_graph_G_k.TabIndex = 1
        Me.check_graph_G_k.Tag = "13"
        Me.check_graph_G_k.Text = "G(K)"
        Me.check_graph_G_k.UseVisualStyleBackColor = False
        '
        'frmDISP_Stratified
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(417, 401)
        Me.Controls.Add(Me.frameViewGraphs)
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.frmParameters)
        Me.Controls.Add(Me.frmEdit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDISP_Stratified"
        Me.ShowIcon = False
        Me.Tag = "101"
        Me.Text = "Stratified model"
        Me.frmEdit.ResumeLayout(False)
        Me.frmParameters.ResumeLayout(False)
        Me.frmParameters.PerformLayout()
        CType(Me.Pict_x_Vt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameViewGraphs.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents frmEdit As System.Windows.Forms.GroupBox
    Public WithEvents cmdEditCollapsedProfiles As System.Windows.Forms.Button
    Public WithEvents cmdEffluent_for_G As System.Windows.Forms.Button
    Private WithEvents frmParameters As System.Windows.Forms.GroupBox
    Private WithEvents cmdCalculationProfiles As System.Windows.Forms.Button
    Private WithEvents lbl_Parameters_Info As System.Windows.Forms.Label
    Private WithEvents txt_beta_Strati As System.Windows.Forms.TextBox
    Private WithEvents lbl_beta_Strati As System.Windows.Forms.Label
    Public WithEvents cmdValidate As System.Windows.Forms.Button
    Private WithEvents ListView_Profiles As System.Windows.Forms.ListView
    Private WithEvents lbl_ListView_Profiles As System.Windows.Forms.Label
    Private WithEvents frameViewGraphs As System.Windows.Forms.GroupBox
    Public WithEvents check_graph_profiles_from_G_k As System.Windows.Forms.CheckBox
    Public WithEvents check_graph_collapsed_profiles As System.Windows.Forms.CheckBox
    Public WithEvents check_graph_G_k As System.Windows.Forms.CheckBox
    Private WithEvents cmdCalculationEffluent As System.Windows.Forms.Button
    Private WithEvents Pict_x_Vt As System.Windows.Forms.PictureBox
End Class
