<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSoftwareUpdate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSoftwareUpdate))
        Me.OK_Button = New System.Windows.Forms.Button
        Me.lbl_SoftwareUpdateInfo = New System.Windows.Forms.Label
        Me.imgLicense = New System.Windows.Forms.PictureBox
        CType(Me.imgLicense, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(473, 116)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'lbl_SoftwareUpdateInfo
        '
        Me.lbl_SoftwareUpdateInfo.AutoSize = True
        Me.lbl_SoftwareUpdateInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_SoftwareUpdateInfo.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lbl_SoftwareUpdateInfo.Location = New System.Drawing.Point(12, 29)
        Me.lbl_SoftwareUpdateInfo.Name = "lbl_SoftwareUpdateInfo"
        Me.lbl_SoftwareUpdateInfo.Size = New System.Drawing.Size(396, 40)
        Me.lbl_SoftwareUpdateInfo.TabIndex = 8
        Me.lbl_SoftwareUpdateInfo.Text = "There is a newer version of the QuaroRia available" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The softwa" & _
            "re needs to be updated"
        Me.lbl_SoftwareUpdateInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'imgLicense
        '
        Me.imgLicense.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgLicense.Image = My.Resources.Resources.DALVONIA_Small
        Me.imgLicense.Location = New System.Drawing.Point(440, 19)
        Me.imgLicense.Name = "imgLicense"
        Me.imgLicense.Size = New System.Drawing.Size(100, 50)
        Me.imgLicense.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgLicense.TabIndex = 10
        Me.imgLicense.TabStop = False
        '
        'frmSoftwareUpdate
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(552, 151)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.imgLicense)
        Me.Controls.Add(Me.lbl_SoftwareUpdateInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSoftwareUpdate"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Software Update"
        CType(Me.imgLicense, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents lbl_SoftwareUpdateInfo As System.Windows.Forms.Label
    Friend WithEvents imgLicense As System.Windows.Forms.PictureBox

End Class
