<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGEN_Warnings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnOKorCancel = New System.Windows.Forms.Button()
        Me.chkDoNotShow = New System.Windows.Forms.CheckBox()
        Me.lblText = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnOKorCancel
        '
        Me.btnOKorCancel.Location = New System.Drawing.Point(280, 85)
        Me.btnOKorCancel.Name = "btnOKorCancel"
        Me.btnOKorCancel.Size = New System.Drawing.Size(93, 24)
        Me.btnOKorCancel.TabIndex = 1
        Me.btnOKorCancel.Text = "OK"
        Me.btnOKorCancel.UseVisualStyleBackColor = True
        '
        'chkDoNotShow
        '
        Me.chkDoNotShow.AutoSize = True
        Me.chkDoNotShow.Location = New System.Drawing.Point(25, 90)
        Me.chkDoNotShow.Name = "chkDoNotShow"
        Me.chkDoNotShow.Size = New System.Drawing.Size(218, 17)
        Me.chkDoNotShow.TabIndex = 2
        Me.chkDoNotShow.Text = "Do not show again (reset in Preferences)"
        Me.chkDoNotShow.UseVisualStyleBackColor = True
        '
        'lblText
        '
        Me.lblText.Location = New System.Drawing.Point(22, 17)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(367, 61)
        Me.lblText.TabIndex = 3
        Me.lblText.Text = "text goes here"
        '
        'frmGEN_Warnings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(402, 117)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.chkDoNotShow)
        Me.Controls.Add(Me.btnOKorCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximumSize = New System.Drawing.Size(418, 156)
        Me.MinimumSize = New System.Drawing.Size(418, 156)
        Me.Name = "frmGEN_Warnings"
        Me.ShowIcon = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Warning"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOKorCancel As System.Windows.Forms.Button
    Friend WithEvents chkDoNotShow As System.Windows.Forms.CheckBox
    Friend WithEvents lblText As System.Windows.Forms.Label
End Class
