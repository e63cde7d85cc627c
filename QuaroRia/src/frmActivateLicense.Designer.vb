<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmActivateLicense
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmActivateLicense))
        Me.OK_Button = New System.Windows.Forms.Button
        Me.imgTranferInfo = New System.Windows.Forms.PictureBox
        Me.imgLicense = New System.Windows.Forms.PictureBox
        Me.lbl_IsRegisteredUserInfo = New System.Windows.Forms.Label
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.imgTransferLicense1 = New System.Windows.Forms.PictureBox
        CType(Me.imgTranferInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgLicense, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgTransferLicense1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(34, 66)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(232, 54)
        Me.OK_Button.TabIndex = 10
        Me.OK_Button.Text = "Activate license on this computer"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'imgTranferInfo
        '
        Me.imgTranferInfo.Image = My.Resources.Resources.Info_32
        Me.imgTranferInfo.Location = New System.Drawing.Point(272, 75)
        Me.imgTranferInfo.Name = "imgTranferInfo"
        Me.imgTranferInfo.Size = New System.Drawing.Size(32, 32)
        Me.imgTranferInfo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgTranferInfo.TabIndex = 9
        Me.imgTranferInfo.TabStop = False
        '
        'imgLicense
        '
        Me.imgLicense.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgLicense.Image = My.Resources.Resources.Key_128
        Me.imgLicense.Location = New System.Drawing.Point(549, 82)
        Me.imgLicense.Name = "imgLicense"
        Me.imgLicense.Size = New System.Drawing.Size(38, 38)
        Me.imgLicense.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgLicense.TabIndex = 8
        Me.imgLicense.TabStop = False
        '
        'lbl_IsRegisteredUserInfo
        '
        Me.lbl_IsRegisteredUserInfo.AutoSize = True
        Me.lbl_IsRegisteredUserInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_IsRegisteredUserInfo.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lbl_IsRegisteredUserInfo.Location = New System.Drawing.Point(30, 26)
        Me.lbl_IsRegisteredUserInfo.Name = "lbl_IsRegisteredUserInfo"
        Me.lbl_IsRegisteredUserInfo.Size = New System.Drawing.Size(364, 20)
        Me.lbl_IsRegisteredUserInfo.TabIndex = 7
        Me.lbl_IsRegisteredUserInfo.Text = "No active license has been found on this computer"
        Me.lbl_IsRegisteredUserInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(34, 126)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(232, 54)
        Me.Cancel_Button.TabIndex = 11
        Me.Cancel_Button.Text = "Cancel and close application"
        '
        'imgTransferLicense1
        '
        Me.imgTransferLicense1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgTransferLicense1.Image = My.Resources.Resources.DALVONIA_Small
        Me.imgTransferLicense1.Location = New System.Drawing.Point(487, 26)
        Me.imgTransferLicense1.Name = "imgTransferLicense1"
        Me.imgTransferLicense1.Size = New System.Drawing.Size(100, 50)
        Me.imgTransferLicense1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgTransferLicense1.TabIndex = 12
        Me.imgTransferLicense1.TabStop = False
        '
        'frmActivateLicense
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(610, 205)
        Me.Controls.Add(Me.imgTransferLicense1)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.imgTranferInfo)
        Me.Controls.Add(Me.imgLicense)
        Me.Controls.Add(Me.lbl_IsRegisteredUserInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmActivateLicense"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Activate License"
        CType(Me.imgTranferInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgLicense, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgTransferLicense1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents imgTranferInfo As System.Windows.Forms.PictureBox
    Friend WithEvents imgLicense As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_IsRegisteredUserInfo As System.Windows.Forms.Label
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents imgTransferLicense1 As System.Windows.Forms.PictureBox

End Class
