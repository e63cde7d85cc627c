<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRequestLicense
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRequestLicense))
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.imgLicense = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lbl_IsRegisteredUserInfo = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.PictureBox30 = New System.Windows.Forms.PictureBox()
        Me.lblPriceTrial = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.optTrial = New System.Windows.Forms.RadioButton()
        Me.lblPriceUltimate = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.optUltimate = New System.Windows.Forms.RadioButton()
        Me.imgQuaroRiaType3 = New System.Windows.Forms.PictureBox()
        Me.tlpRequestLicense1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.imgLicense, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgQuaroRiaType3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpRequestLicense1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdNext
        '
        Me.cmdNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNext.Location = New System.Drawing.Point(413, 392)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(150, 33)
        Me.cmdNext.TabIndex = 7
        Me.cmdNext.Text = "Next"
        Me.cmdNext.UseVisualStyleBackColor = False
        '
        'imgLicense
        '
        Me.imgLicense.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgLicense.Image = My.Resources.Resources.DALVONIA_Small
        Me.imgLicense.Location = New System.Drawing.Point(619, 32)
        Me.imgLicense.Name = "imgLicense"
        Me.imgLicense.Size = New System.Drawing.Size(100, 50)
        Me.imgLicense.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgLicense.TabIndex = 9
        Me.imgLicense.TabStop = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(569, 392)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(150, 33)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Text = "Cancel"
        '
        'lbl_IsRegisteredUserInfo
        '
        Me.lbl_IsRegisteredUserInfo.AutoSize = True
        Me.lbl_IsRegisteredUserInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_IsRegisteredUserInfo.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lbl_IsRegisteredUserInfo.Location = New System.Drawing.Point(34, 51)
        Me.lbl_IsRegisteredUserInfo.Name = "lbl_IsRegisteredUserInfo"
        Me.lbl_IsRegisteredUserInfo.Size = New System.Drawing.Size(302, 16)
        Me.lbl_IsRegisteredUserInfo.TabIndex = 8
        Me.lbl_IsRegisteredUserInfo.Text = "No valid license has been found for this computer."
        Me.lbl_IsRegisteredUserInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = My.Resources.Resources.Key_128
        Me.PictureBox1.Location = New System.Drawing.Point(681, 88)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(38, 38)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label18.Location = New System.Drawing.Point(34, 88)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(354, 32)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "The table below shows the license options." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "For a detailed lic" &
            "ense explanation please visit our website."
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox30
        '
        Me.PictureBox30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox30.Image = CType(resources.GetObject("PictureBox30.Image"), System.Drawing.Image)
        Me.PictureBox30.Location = New System.Drawing.Point(152, 4)
        Me.PictureBox30.Name = "PictureBox30"
        Me.PictureBox30.Size = New System.Drawing.Size(194, 54)
        Me.PictureBox30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox30.TabIndex = 52
        Me.PictureBox30.TabStop = False
        '
        'lblPriceTrial
        '
        Me.lblPriceTrial.AutoSize = True
        Me.lblPriceTrial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPriceTrial.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriceTrial.Location = New System.Drawing.Point(152, 166)
        Me.lblPriceTrial.Name = "lblPriceTrial"
        Me.lblPriceTrial.Size = New System.Drawing.Size(194, 25)
        Me.lblPriceTrial.TabIndex = 46
        Me.lblPriceTrial.Text = "Free"
        Me.lblPriceTrial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.Location = New System.Drawing.Point(353, 140)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(194, 25)
        Me.Label15.TabIndex = 45
        Me.Label15.Text = "1 year"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Location = New System.Drawing.Point(152, 140)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(194, 25)
        Me.Label13.TabIndex = 43
        Me.Label13.Text = "30 days"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(4, 140)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(141, 25)
        Me.Label11.TabIndex = 41
        Me.Label11.Text = "License period"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'optTrial
        '
        Me.optTrial.AutoSize = True
        Me.optTrial.Checked = True
        Me.optTrial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.optTrial.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTrial.Location = New System.Drawing.Point(152, 65)
        Me.optTrial.Name = "optTrial"
        Me.optTrial.Size = New System.Drawing.Size(194, 19)
        Me.optTrial.TabIndex = 34
        Me.optTrial.TabStop = True
        Me.optTrial.Text = "Trial"
        Me.optTrial.UseVisualStyleBackColor = True
        '
        'lblPriceUltimate
        '
        Me.lblPriceUltimate.AutoSize = True
        Me.lblPriceUltimate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPriceUltimate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriceUltimate.Location = New System.Drawing.Point(353, 166)
        Me.lblPriceUltimate.Name = "lblPriceUltimate"
        Me.lblPriceUltimate.Size = New System.Drawing.Size(194, 25)
        Me.lblPriceUltimate.TabIndex = 33
        Me.lblPriceUltimate.Text = "€ 499"
        Me.lblPriceUltimate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 166)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(141, 25)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "Price"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'optUltimate
        '
        Me.optUltimate.AutoSize = True
        Me.optUltimate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.optUltimate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optUltimate.Location = New System.Drawing.Point(353, 65)
        Me.optUltimate.Name = "optUltimate"
        Me.optUltimate.Size = New System.Drawing.Size(194, 19)
        Me.optUltimate.TabIndex = 5
        Me.optUltimate.Text = "Professional"
        Me.optUltimate.UseVisualStyleBackColor = True
        '
        'imgQuaroRiaType3
        '
        Me.imgQuaroRiaType3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.imgQuaroRiaType3.Image = CType(resources.GetObject("imgQuaroRiaType3.Image"), System.Drawing.Image)
        Me.imgQuaroRiaType3.Location = New System.Drawing.Point(353, 4)
        Me.imgQuaroRiaType3.Name = "imgQuaroRiaType3"
        Me.imgQuaroRiaType3.Size = New System.Drawing.Size(194, 54)
        Me.imgQuaroRiaType3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgQuaroRiaType3.TabIndex = 2
        Me.imgQuaroRiaType3.TabStop = False
        '
        'tlpRequestLicense1
        '
        Me.tlpRequestLicense1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tlpRequestLicense1.ColumnCount = 3
        Me.tlpRequestLicense1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpRequestLicense1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.tlpRequestLicense1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.tlpRequestLicense1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpRequestLicense1.Controls.Add(Me.imgQuaroRiaType3, 2, 0)
        Me.tlpRequestLicense1.Controls.Add(Me.optUltimate, 2, 1)
        Me.tlpRequestLicense1.Controls.Add(Me.Label7, 0, 5)
        Me.tlpRequestLicense1.Controls.Add(Me.lblPriceUltimate, 2, 5)
        Me.tlpRequestLicense1.Controls.Add(Me.optTrial, 1, 1)
        Me.tlpRequestLicense1.Controls.Add(Me.Label11, 0, 4)
        Me.tlpRequestLicense1.Controls.Add(Me.Label13, 1, 4)
        Me.tlpRequestLicense1.Controls.Add(Me.Label15, 2, 4)
        Me.tlpRequestLicense1.Controls.Add(Me.lblPriceTrial, 1, 5)
        Me.tlpRequestLicense1.Controls.Add(Me.PictureBox30, 1, 0)
        Me.tlpRequestLicense1.Controls.Add(Me.Label1, 0, 2)
        Me.tlpRequestLicense1.Controls.Add(Me.Label2, 1, 2)
        Me.tlpRequestLicense1.Controls.Add(Me.Label3, 2, 2)
        Me.tlpRequestLicense1.Location = New System.Drawing.Point(37, 147)
        Me.tlpRequestLicense1.Name = "tlpRequestLicense1"
        Me.tlpRequestLicense1.RowCount = 6
        Me.tlpRequestLicense1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpRequestLicense1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpRequestLicense1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpRequestLicense1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpRequestLicense1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpRequestLicense1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpRequestLicense1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpRequestLicense1.Size = New System.Drawing.Size(551, 192)
        Me.tlpRequestLicense1.TabIndex = 16
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(4, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(141, 25)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "Limitations"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(152, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(194, 25)
        Me.Label2.TabIndex = 55
        Me.Label2.Text = "Limited number of Batch operations"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(353, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(194, 25)
        Me.Label3.TabIndex = 56
        Me.Label3.Text = "None"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmRequestLicense
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(731, 437)
        Me.Controls.Add(Me.tlpRequestLicense1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.imgLicense)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.lbl_IsRegisteredUserInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRequestLicense"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Request License"
        CType(Me.imgLicense, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgQuaroRiaType3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpRequestLicense1.ResumeLayout(False)
        Me.tlpRequestLicense1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents imgLicense As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lbl_IsRegisteredUserInfo As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents PictureBox30 As System.Windows.Forms.PictureBox
    Friend WithEvents lblPriceTrial As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents optTrial As RadioButton
    Friend WithEvents lblPriceUltimate As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents optUltimate As RadioButton
    Friend WithEvents imgQuaroRiaType3 As PictureBox
    Friend WithEvents tlpRequestLicense1 As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
End Class
