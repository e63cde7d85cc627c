<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControlViewerPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.lblRefCount = New System.Windows.Forms.Label()
        Me.imgInfo = New System.Windows.Forms.PictureBox()
        Me.imgFullScreen = New System.Windows.Forms.PictureBox()
        Me.chkViewerPanel = New System.Windows.Forms.CheckBox()
        Me.imgMain = New System.Windows.Forms.PictureBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.pnlLeftTools = New System.Windows.Forms.Panel()
        Me.tlpLeftTools = New System.Windows.Forms.TableLayoutPanel()
        Me.imgProperty = New System.Windows.Forms.PictureBox()
        Me.imgBatch = New System.Windows.Forms.PictureBox()
        Me.imgBom = New System.Windows.Forms.PictureBox()
        Me.imgOpenInSolidWorks = New System.Windows.Forms.PictureBox()
        Me.flpNotifications = New System.Windows.Forms.FlowLayoutPanel()
        Me.imgWarning = New System.Windows.Forms.PictureBox()
        Me.imgParentWarning = New System.Windows.Forms.PictureBox()
        Me.imgScopeWarning = New System.Windows.Forms.PictureBox()
        Me.imgMissingRef = New System.Windows.Forms.PictureBox()
        Me.imgOverruledImage = New System.Windows.Forms.PictureBox()
        Me.lblFileName = New System.Windows.Forms.Button()
        Me.ToolTipViewerPanel = New System.Windows.Forms.ToolTip(Me.components)
        Me.TimerHideTools = New System.Windows.Forms.Timer(Me.components)
        Me.tlpMain.SuspendLayout()
        CType(Me.imgInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgFullScreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLeftTools.SuspendLayout()
        Me.tlpLeftTools.SuspendLayout()
        CType(Me.imgProperty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBatch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgOpenInSolidWorks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpNotifications.SuspendLayout()
        CType(Me.imgWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgParentWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgScopeWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMissingRef, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgOverruledImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        Me.tlpMain.AllowDrop = True
        Me.tlpMain.ColumnCount = 3
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpMain.Controls.Add(Me.lblRefCount, 2, 0)
        Me.tlpMain.Controls.Add(Me.imgInfo, 0, 2)
        Me.tlpMain.Controls.Add(Me.imgFullScreen, 2, 2)
        Me.tlpMain.Controls.Add(Me.chkViewerPanel, 0, 0)
        Me.tlpMain.Controls.Add(Me.imgMain, 1, 1)
        Me.tlpMain.Controls.Add(Me.lblDescription, 1, 2)
        Me.tlpMain.Controls.Add(Me.pnlLeftTools, 0, 1)
        Me.tlpMain.Controls.Add(Me.flpNotifications, 2, 1)
        Me.tlpMain.Controls.Add(Me.lblFileName, 1, 0)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(0, 0)
        Me.tlpMain.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 3
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.tlpMain.Size = New System.Drawing.Size(456, 340)
        Me.tlpMain.TabIndex = 0
        '
        'lblRefCount
        '
        Me.lblRefCount.AutoEllipsis = True
        Me.lblRefCount.AutoSize = True
        Me.lblRefCount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRefCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRefCount.Location = New System.Drawing.Point(418, 8)
        Me.lblRefCount.Margin = New System.Windows.Forms.Padding(0, 8, 0, 8)
        Me.lblRefCount.Name = "lblRefCount"
        Me.lblRefCount.Size = New System.Drawing.Size(38, 22)
        Me.lblRefCount.TabIndex = 9
        Me.lblRefCount.Text = "000"
        Me.lblRefCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipViewerPanel.SetToolTip(Me.lblRefCount, "The number of reference in this item")
        '
        'imgInfo
        '
        Me.imgInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.imgInfo.Image = My.Resources.Resources.Info_32
        Me.imgInfo.Location = New System.Drawing.Point(4, 307)
        Me.imgInfo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.imgInfo.Name = "imgInfo"
        Me.imgInfo.Size = New System.Drawing.Size(30, 28)
        Me.imgInfo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgInfo.TabIndex = 3
        Me.imgInfo.TabStop = False
        Me.ToolTipViewerPanel.SetToolTip(Me.imgInfo, "Detailed item information")
        '
        'imgFullScreen
        '
        Me.imgFullScreen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.imgFullScreen.Image = My.Resources.Resources.Fullscreen_Blue_32
        Me.imgFullScreen.Location = New System.Drawing.Point(422, 307)
        Me.imgFullScreen.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.imgFullScreen.Name = "imgFullScreen"
        Me.imgFullScreen.Size = New System.Drawing.Size(30, 28)
        Me.imgFullScreen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgFullScreen.TabIndex = 4
        Me.imgFullScreen.TabStop = False
        Me.ToolTipViewerPanel.SetToolTip(Me.imgFullScreen, "Switch between fullscreen and default size")
        '
        'chkViewerPanel
        '
        Me.chkViewerPanel.AutoSize = True
        Me.chkViewerPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkViewerPanel.Location = New System.Drawing.Point(4, 5)
        Me.chkViewerPanel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkViewerPanel.Name = "chkViewerPanel"
        Me.chkViewerPanel.Padding = New System.Windows.Forms.Padding(4, 5, 0, 0)
        Me.chkViewerPanel.Size = New System.Drawing.Size(30, 28)
        Me.chkViewerPanel.TabIndex = 7
        Me.chkViewerPanel.UseVisualStyleBackColor = True
        '
        'imgMain
        '
        Me.imgMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.imgMain.Location = New System.Drawing.Point(38, 38)
        Me.imgMain.Margin = New System.Windows.Forms.Padding(0)
        Me.imgMain.Name = "imgMain"
        Me.imgMain.Size = New System.Drawing.Size(380, 264)
        Me.imgMain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgMain.TabIndex = 0
        Me.imgMain.TabStop = False
        '
        'lblDescription
        '
        Me.lblDescription.AutoEllipsis = True
        Me.lblDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDescription.Location = New System.Drawing.Point(42, 310)
        Me.lblDescription.Margin = New System.Windows.Forms.Padding(4, 8, 4, 8)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(372, 22)
        Me.lblDescription.TabIndex = 6
        Me.lblDescription.Text = "Description"
        Me.lblDescription.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlLeftTools
        '
        Me.pnlLeftTools.Controls.Add(Me.tlpLeftTools)
        Me.pnlLeftTools.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLeftTools.Location = New System.Drawing.Point(0, 38)
        Me.pnlLeftTools.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlLeftTools.Name = "pnlLeftTools"
        Me.pnlLeftTools.Size = New System.Drawing.Size(38, 264)
        Me.pnlLeftTools.TabIndex = 11
        '
        'tlpLeftTools
        '
        Me.tlpLeftTools.ColumnCount = 1
        Me.tlpLeftTools.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpLeftTools.Controls.Add(Me.imgProperty, 0, 2)
        Me.tlpLeftTools.Controls.Add(Me.imgBatch, 0, 1)
        Me.tlpLeftTools.Controls.Add(Me.imgBom, 0, 3)
        Me.tlpLeftTools.Controls.Add(Me.imgOpenInSolidWorks, 0, 0)
        Me.tlpLeftTools.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpLeftTools.Location = New System.Drawing.Point(0, 0)
        Me.tlpLeftTools.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.tlpLeftTools.Name = "tlpLeftTools"
        Me.tlpLeftTools.RowCount = 5
        Me.tlpLeftTools.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tlpLeftTools.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tlpLeftTools.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tlpLeftTools.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tlpLeftTools.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpLeftTools.Size = New System.Drawing.Size(38, 264)
        Me.tlpLeftTools.TabIndex = 13
        Me.tlpLeftTools.Visible = False
        '
        'imgProperty
        '
        Me.imgProperty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.imgProperty.Image = My.Resources.Resources.Properties_128
        Me.imgProperty.Location = New System.Drawing.Point(3, 73)
        Me.imgProperty.Name = "imgProperty"
        Me.imgProperty.Size = New System.Drawing.Size(32, 29)
        Me.imgProperty.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgProperty.TabIndex = 2
        Me.imgProperty.TabStop = False
        Me.ToolTipViewerPanel.SetToolTip(Me.imgProperty, "Add to property grid with references")
        '
        'imgBatch
        '
        Me.imgBatch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.imgBatch.Image = My.Resources.Resources.Batch_32
        Me.imgBatch.Location = New System.Drawing.Point(3, 38)
        Me.imgBatch.Name = "imgBatch"
        Me.imgBatch.Size = New System.Drawing.Size(32, 29)
        Me.imgBatch.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgBatch.TabIndex = 1
        Me.imgBatch.TabStop = False
        Me.ToolTipViewerPanel.SetToolTip(Me.imgBatch, "Add to batch list with references")
        '
        'imgBom
        '
        Me.imgBom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.imgBom.Image = My.Resources.Resources.List
        Me.imgBom.Location = New System.Drawing.Point(4, 110)
        Me.imgBom.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.imgBom.Name = "imgBom"
        Me.imgBom.Size = New System.Drawing.Size(30, 25)
        Me.imgBom.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgBom.TabIndex = 3
        Me.imgBom.TabStop = False
        Me.ToolTipViewerPanel.SetToolTip(Me.imgBom, "Add to bom grid with references")
        '
        'imgOpenInSolidWorks
        '
        Me.imgOpenInSolidWorks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.imgOpenInSolidWorks.Image = My.Resources.Resources.FolderSolidWorks_48
        Me.imgOpenInSolidWorks.Location = New System.Drawing.Point(3, 3)
        Me.imgOpenInSolidWorks.Name = "imgOpenInSolidWorks"
        Me.imgOpenInSolidWorks.Size = New System.Drawing.Size(32, 29)
        Me.imgOpenInSolidWorks.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgOpenInSolidWorks.TabIndex = 4
        Me.imgOpenInSolidWorks.TabStop = False
        Me.ToolTipViewerPanel.SetToolTip(Me.imgOpenInSolidWorks, "Open in SolidWorks")
        '
        'flpNotifications
        '
        Me.flpNotifications.Controls.Add(Me.imgWarning)
        Me.flpNotifications.Controls.Add(Me.imgParentWarning)
        Me.flpNotifications.Controls.Add(Me.imgScopeWarning)
        Me.flpNotifications.Controls.Add(Me.imgMissingRef)
        Me.flpNotifications.Controls.Add(Me.imgOverruledImage)
        Me.flpNotifications.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpNotifications.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpNotifications.Location = New System.Drawing.Point(418, 38)
        Me.flpNotifications.Margin = New System.Windows.Forms.Padding(0)
        Me.flpNotifications.Name = "flpNotifications"
        Me.flpNotifications.Size = New System.Drawing.Size(38, 264)
        Me.flpNotifications.TabIndex = 11
        Me.flpNotifications.WrapContents = False
        '
        'imgWarning
        '
        Me.imgWarning.Location = New System.Drawing.Point(4, 5)
        Me.imgWarning.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.imgWarning.Name = "imgWarning"
        Me.imgWarning.Size = New System.Drawing.Size(28, 29)
        Me.imgWarning.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgWarning.TabIndex = 2
        Me.imgWarning.TabStop = False
        Me.imgWarning.Visible = False
        '
        'imgParentWarning
        '
        Me.imgParentWarning.Location = New System.Drawing.Point(4, 44)
        Me.imgParentWarning.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.imgParentWarning.Name = "imgParentWarning"
        Me.imgParentWarning.Size = New System.Drawing.Size(28, 29)
        Me.imgParentWarning.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgParentWarning.TabIndex = 8
        Me.imgParentWarning.TabStop = False
        Me.imgParentWarning.Visible = False
        '
        'imgScopeWarning
        '
        Me.imgScopeWarning.Location = New System.Drawing.Point(4, 83)
        Me.imgScopeWarning.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.imgScopeWarning.Name = "imgScopeWarning"
        Me.imgScopeWarning.Size = New System.Drawing.Size(28, 29)
        Me.imgScopeWarning.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgScopeWarning.TabIndex = 11
        Me.imgScopeWarning.TabStop = False
        Me.imgScopeWarning.Visible = False
        '
        'imgMissingRef
        '
        Me.imgMissingRef.Location = New System.Drawing.Point(8, 122)
        Me.imgMissingRef.Margin = New System.Windows.Forms.Padding(8, 5, 4, 5)
        Me.imgMissingRef.Name = "imgMissingRef"
        Me.imgMissingRef.Size = New System.Drawing.Size(21, 22)
        Me.imgMissingRef.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgMissingRef.TabIndex = 10
        Me.imgMissingRef.TabStop = False
        Me.imgMissingRef.Visible = False
        '
        'imgOverruledImage
        '
        Me.imgOverruledImage.Location = New System.Drawing.Point(4, 154)
        Me.imgOverruledImage.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.imgOverruledImage.Name = "imgOverruledImage"
        Me.imgOverruledImage.Size = New System.Drawing.Size(28, 29)
        Me.imgOverruledImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgOverruledImage.TabIndex = 10
        Me.imgOverruledImage.TabStop = False
        Me.imgOverruledImage.Visible = False
        '
        'lblFileName
        '
        Me.lblFileName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFileName.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.lblFileName.FlatAppearance.BorderSize = 0
        Me.lblFileName.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.lblFileName.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.lblFileName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblFileName.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblFileName.Location = New System.Drawing.Point(42, 2)
        Me.lblFileName.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(372, 34)
        Me.lblFileName.TabIndex = 12
        Me.lblFileName.TabStop = False
        Me.lblFileName.Text = "FileName"
        Me.lblFileName.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lblFileName.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.lblFileName.UseVisualStyleBackColor = True
        '
        'TimerHideTools
        '
        Me.TimerHideTools.Interval = 250
        '
        'UserControlViewerPanel
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.tlpMain)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "UserControlViewerPanel"
        Me.Size = New System.Drawing.Size(456, 340)
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        CType(Me.imgInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgFullScreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLeftTools.ResumeLayout(False)
        Me.tlpLeftTools.ResumeLayout(False)
        CType(Me.imgProperty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgBatch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgBom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgOpenInSolidWorks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpNotifications.ResumeLayout(False)
        CType(Me.imgWarning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgParentWarning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgScopeWarning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMissingRef, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgOverruledImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpMain As TableLayoutPanel
    Friend WithEvents imgInfo As PictureBox
    Friend WithEvents lblDescription As Label
    Friend WithEvents imgFullScreen As PictureBox
    Friend WithEvents chkViewerPanel As CheckBox
    Friend WithEvents imgParentWarning As PictureBox
    Friend WithEvents lblRefCount As Label
    Friend WithEvents ToolTipViewerPanel As ToolTip
    Friend WithEvents imgMain As PictureBox
    Friend WithEvents flpNotifications As FlowLayoutPanel
    Friend WithEvents imgWarning As PictureBox
    Friend WithEvents imgOverruledImage As PictureBox
    Friend WithEvents lblFileName As Button
    Friend WithEvents imgMissingRef As PictureBox
    Friend WithEvents tlpLeftTools As TableLayoutPanel
    Friend WithEvents imgBatch As PictureBox
    Friend WithEvents TimerHideTools As Timer
    Friend WithEvents pnlLeftTools As Panel
    Friend WithEvents imgProperty As PictureBox
    Friend WithEvents imgBom As PictureBox
    Friend WithEvents imgScopeWarning As PictureBox
    Friend WithEvents imgOpenInSolidWorks As PictureBox
End Class
