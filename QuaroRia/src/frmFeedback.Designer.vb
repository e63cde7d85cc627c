<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFeedback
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.txtFeedback = New System.Windows.Forms.TextBox()
        Me.lblFeedback = New System.Windows.Forms.Label()
        Me.imgDalvoniaLogo = New System.Windows.Forms.PictureBox()
        Me.lblFeedbackInfo1 = New System.Windows.Forms.Label()
        Me.lblEmailFeedback = New System.Windows.Forms.Label()
        Me.lblFeedbackInfo2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.imgDalvoniaLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(326, 220)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.TabStop = False
        Me.OK_Button.Text = "Send"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.TabStop = False
        Me.Cancel_Button.Text = "Cancel"
        '
        'txtFeedback
        '
        Me.txtFeedback.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFeedback.Location = New System.Drawing.Point(12, 65)
        Me.txtFeedback.Multiline = True
        Me.txtFeedback.Name = "txtFeedback"
        Me.txtFeedback.Size = New System.Drawing.Size(457, 101)
        Me.txtFeedback.TabIndex = 1
        '
        'lblFeedback
        '
        Me.lblFeedback.AutoSize = True
        Me.lblFeedback.Location = New System.Drawing.Point(21, 40)
        Me.lblFeedback.Name = "lblFeedback"
        Me.lblFeedback.Size = New System.Drawing.Size(182, 13)
        Me.lblFeedback.TabIndex = 2
        Me.lblFeedback.Text = "Explain your problem or improvement:"
        '
        'imgDalvoniaLogo
        '
        Me.imgDalvoniaLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgDalvoniaLogo.Image = My.Resources.Resources.DALVONIA_Small
        Me.imgDalvoniaLogo.Location = New System.Drawing.Point(369, 12)
        Me.imgDalvoniaLogo.Name = "imgDalvoniaLogo"
        Me.imgDalvoniaLogo.Size = New System.Drawing.Size(100, 50)
        Me.imgDalvoniaLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgDalvoniaLogo.TabIndex = 5
        Me.imgDalvoniaLogo.TabStop = False
        '
        'lblFeedbackInfo1
        '
        Me.lblFeedbackInfo1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblFeedbackInfo1.AutoSize = True
        Me.lblFeedbackInfo1.Location = New System.Drawing.Point(21, 176)
        Me.lblFeedbackInfo1.Name = "lblFeedbackInfo1"
        Me.lblFeedbackInfo1.Size = New System.Drawing.Size(263, 13)
        Me.lblFeedbackInfo1.TabIndex = 6
        Me.lblFeedbackInfo1.Text = "We will contact you, using the following email address:"
        '
        'lblEmailFeedback
        '
        Me.lblEmailFeedback.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEmailFeedback.AutoSize = True
        Me.lblEmailFeedback.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmailFeedback.Location = New System.Drawing.Point(290, 176)
        Me.lblEmailFeedback.Name = "lblEmailFeedback"
        Me.lblEmailFeedback.Size = New System.Drawing.Size(0, 13)
        Me.lblEmailFeedback.TabIndex = 7
        '
        'lblFeedbackInfo2
        '
        Me.lblFeedbackInfo2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblFeedbackInfo2.AutoSize = True
        Me.lblFeedbackInfo2.Location = New System.Drawing.Point(21, 199)
        Me.lblFeedbackInfo2.Name = "lblFeedbackInfo2"
        Me.lblFeedbackInfo2.Size = New System.Drawing.Size(259, 26)
        Me.lblFeedbackInfo2.TabIndex = 8
        Me.lblFeedbackInfo2.Text = "(If this email address is not correct, please provide an " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "alternative email address in the " &
    "feedback text)"
        '
        'frmFeedback
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(484, 261)
        Me.Controls.Add(Me.lblFeedbackInfo2)
        Me.Controls.Add(Me.lblEmailFeedback)
        Me.Controls.Add(Me.lblFeedbackInfo1)
        Me.Controls.Add(Me.imgDalvoniaLogo)
        Me.Controls.Add(Me.lblFeedback)
        Me.Controls.Add(Me.txtFeedback)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(500, 300)
        Me.Name = "frmFeedback"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Send feedback to Dalvonia"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.imgDalvoniaLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents OK_Button As Button
    Friend WithEvents Cancel_Button As Button
    Friend WithEvents txtFeedback As TextBox
    Friend WithEvents lblFeedback As Label
    Friend WithEvents imgDalvoniaLogo As PictureBox
    Friend WithEvents lblFeedbackInfo1 As Label
    Friend WithEvents lblEmailFeedback As Label
    Friend WithEvents lblFeedbackInfo2 As Label
End Class
