<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDirNotFound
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDirNotFound))
        Me.Abort_Button = New System.Windows.Forms.Button()
        Me.lblHomePageDirNotFoundInfo = New System.Windows.Forms.Label()
        Me.lblDirectoryNotFound = New System.Windows.Forms.Label()
        Me.imgDirNotFound = New System.Windows.Forms.PictureBox()
        CType(Me.imgDirNotFound, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Abort_Button
        '
        Me.Abort_Button.DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.Abort_Button.Location = New System.Drawing.Point(38, 104)
        Me.Abort_Button.Name = "Abort_Button"
        Me.Abort_Button.Size = New System.Drawing.Size(417, 47)
        Me.Abort_Button.TabIndex = 1
        Me.Abort_Button.Text = "Replace the directory with another directory"
        '
        'lblHomePageDirNotFoundInfo
        '
        Me.lblHomePageDirNotFoundInfo.AutoSize = True
        Me.lblHomePageDirNotFoundInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHomePageDirNotFoundInfo.Location = New System.Drawing.Point(35, 31)
        Me.lblHomePageDirNotFoundInfo.Name = "lblHomePageDirNotFoundInfo"
        Me.lblHomePageDirNotFoundInfo.Size = New System.Drawing.Size(259, 13)
        Me.lblHomePageDirNotFoundInfo.TabIndex = 1
        Me.lblHomePageDirNotFoundInfo.Text = "The Following Directory has not been found:"
        '
        'lblDirectoryNotFound
        '
        Me.lblDirectoryNotFound.AutoSize = True
        Me.lblDirectoryNotFound.Location = New System.Drawing.Point(59, 66)
        Me.lblDirectoryNotFound.Name = "lblDirectoryNotFound"
        Me.lblDirectoryNotFound.Size = New System.Drawing.Size(20, 13)
        Me.lblDirectoryNotFound.TabIndex = 2
        Me.lblDirectoryNotFound.Text = "Dir"
        '
        'imgDirNotFound
        '
        Me.imgDirNotFound.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgDirNotFound.Image = Global.QuaroRia.My.Resources.Resources.Switch_32
        Me.imgDirNotFound.Location = New System.Drawing.Point(427, 31)
        Me.imgDirNotFound.Name = "imgDirNotFound"
        Me.imgDirNotFound.Size = New System.Drawing.Size(32, 32)
        Me.imgDirNotFound.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgDirNotFound.TabIndex = 3
        Me.imgDirNotFound.TabStop = False
        '
        'frmDirNotFound
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(484, 191)
        Me.Controls.Add(Me.Abort_Button)
        Me.Controls.Add(Me.imgDirNotFound)
        Me.Controls.Add(Me.lblDirectoryNotFound)
        Me.Controls.Add(Me.lblHomePageDirNotFoundInfo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(500, 230)
        Me.Name = "frmDirNotFound"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Directory Not Found"
        CType(Me.imgDirNotFound, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblHomePageDirNotFoundInfo As System.Windows.Forms.Label
    Friend WithEvents lblDirectoryNotFound As System.Windows.Forms.Label
    Friend WithEvents imgDirNotFound As System.Windows.Forms.PictureBox
    Friend WithEvents Abort_Button As System.Windows.Forms.Button

End Class
