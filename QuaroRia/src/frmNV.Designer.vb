<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNV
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNV))
        Me.flpTop = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.optAllItems = New System.Windows.Forms.RadioButton()
        Me.optSelectedItems = New System.Windows.Forms.RadioButton()
        Me.imgWaitSearch = New System.Windows.Forms.PictureBox()
        Me.lblSearchResultCounter = New System.Windows.Forms.Label()
        Me.scMain = New System.Windows.Forms.SplitContainer()
        Me.flpMain = New System.Windows.Forms.FlowLayoutPanel()
        Me.TabControlTools = New System.Windows.Forms.TabControl()
        Me.TabPageBatch = New System.Windows.Forms.TabPage()
        Me.TabControlBatch = New System.Windows.Forms.TabControl()
        Me.TabPageBatchList = New System.Windows.Forms.TabPage()
        Me.TabPagePropertyGrid = New System.Windows.Forms.TabPage()
        Me.dgvPropertyGrid = New System.Windows.Forms.DataGridView()
        Me.TabPageBomGrid = New System.Windows.Forms.TabPage()
        Me.dgvBomGrid = New System.Windows.Forms.DataGridView()
        Me.TabPageItemInfo = New System.Windows.Forms.TabPage()
        Me.lsvItemInfo = New System.Windows.Forms.ListView()
        Me.colPropertyName = New System.Windows.Forms.ColumnHeader()
        Me.colPropertyConfiguration = New System.Windows.Forms.ColumnHeader()
        Me.colPropertyValue = New System.Windows.Forms.ColumnHeader()
        Me.colPropertyEvaluatedValue = New System.Windows.Forms.ColumnHeader()
        Me.lblStatus = New VelsaZo.StatusLabel()
        Me.cmsViewerPanel = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdOpenInSolidWorks = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdOpenInSolidWorksResolved = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdOpenInSolidWorksLightweight = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdOpenInSolidWorksLargeDesignReview = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdAddToBatchList = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdAddToBatchList_ItemOnly = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdAddToBatchList_WithReferences = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdAddToBatchList_ItemDirectory = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdAddItemToHomePage = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdRemoveItemFromHomePage = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdReplaceDirectory = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDeleteFileFromDirectory = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackgroundWorkerOpenInSW = New System.ComponentModel.BackgroundWorker()
        Me.TimerSearchResultCount = New System.Windows.Forms.Timer(Me.components)
        Me.flpTop.SuspendLayout()
        CType(Me.imgWaitSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scMain.Panel1.SuspendLayout()
        Me.scMain.Panel2.SuspendLayout()
        Me.scMain.SuspendLayout()
        Me.TabControlTools.SuspendLayout()
        Me.TabPageBatch.SuspendLayout()
        Me.TabControlBatch.SuspendLayout()
        Me.TabPagePropertyGrid.SuspendLayout()
        CType(Me.dgvPropertyGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageBomGrid.SuspendLayout()
        CType(Me.dgvBomGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageItemInfo.SuspendLayout()
        Me.cmsViewerPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'flpTop
        '
        Me.flpTop.Controls.Add(Me.btnBack)
        Me.flpTop.Controls.Add(Me.txtSearch)
        Me.flpTop.Controls.Add(Me.optAllItems)
        Me.flpTop.Controls.Add(Me.optSelectedItems)
        Me.flpTop.Controls.Add(Me.imgWaitSearch)
        Me.flpTop.Controls.Add(Me.lblSearchResultCounter)
        Me.flpTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.flpTop.Location = New System.Drawing.Point(0, 0)
        Me.flpTop.Name = "flpTop"
        Me.flpTop.Size = New System.Drawing.Size(1184, 34)
        Me.flpTop.TabIndex = 0
        '
        'btnBack
        '
        Me.btnBack.Location = New System.Drawing.Point(3, 3)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(75, 26)
        Me.btnBack.TabIndex = 0
        Me.btnBack.Text = "Back"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(84, 5)
        Me.txtSearch.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(250, 20)
        Me.txtSearch.TabIndex = 1
        '
        'optAllItems
        '
        Me.optAllItems.AutoSize = True
        Me.optAllItems.Checked = True
        Me.optAllItems.Location = New System.Drawing.Point(340, 7)
        Me.optAllItems.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.optAllItems.Name = "optAllItems"
        Me.optAllItems.Size = New System.Drawing.Size(63, 17)
        Me.optAllItems.TabIndex = 2
        Me.optAllItems.TabStop = True
        Me.optAllItems.Text = "All items"
        Me.optAllItems.UseVisualStyleBackColor = True
        '
        'optSelectedItems
        '
        Me.optSelectedItems.AutoSize = True
        Me.optSelectedItems.Location = New System.Drawing.Point(409, 7)
        Me.optSelectedItems.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.optSelectedItems.Name = "optSelectedItems"
        Me.optSelectedItems.Size = New System.Drawing.Size(93, 17)
        Me.optSelectedItems.TabIndex = 3
        Me.optSelectedItems.Text = "Selected items"
        Me.optSelectedItems.UseVisualStyleBackColor = True
        '
        'imgWaitSearch
        '
        Me.imgWaitSearch.Image = CType(resources.GetObject("imgWaitSearch.Image"), System.Drawing.Image)
        Me.imgWaitSearch.Location = New System.Drawing.Point(508, 5)
        Me.imgWaitSearch.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.imgWaitSearch.Name = "imgWaitSearch"
        Me.imgWaitSearch.Size = New System.Drawing.Size(22, 22)
        Me.imgWaitSearch.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgWaitSearch.TabIndex = 4
        Me.imgWaitSearch.TabStop = False
        Me.imgWaitSearch.Visible = False
        '
        'lblSearchResultCounter
        '
        Me.lblSearchResultCounter.AutoSize = True
        Me.lblSearchResultCounter.Location = New System.Drawing.Point(536, 9)
        Me.lblSearchResultCounter.Margin = New System.Windows.Forms.Padding(3, 9, 3, 3)
        Me.lblSearchResultCounter.Name = "lblSearchResultCounter"
        Me.lblSearchResultCounter.Size = New System.Drawing.Size(13, 13)
        Me.lblSearchResultCounter.TabIndex = 5
        Me.lblSearchResultCounter.Text = "0"
        Me.lblSearchResultCounter.Visible = False
        '
        'scMain
        '
        Me.scMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.scMain.Location = New System.Drawing.Point(0, 34)
        Me.scMain.Name = "scMain"
        Me.scMain.Panel1.Controls.Add(Me.flpMain)
        Me.scMain.Panel2.Controls.Add(Me.TabControlTools)
        Me.scMain.Panel2Collapsed = True
        Me.scMain.Size = New System.Drawing.Size(1184, 704)
        Me.scMain.SplitterDistance = 780
        Me.scMain.TabIndex = 1
        '
        'flpMain
        '
        Me.flpMain.AllowDrop = True
        Me.flpMain.AutoScroll = True
        Me.flpMain.BackColor = System.Drawing.Color.WhiteSmoke
        Me.flpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpMain.Location = New System.Drawing.Point(0, 0)
        Me.flpMain.Name = "flpMain"
        Me.flpMain.Size = New System.Drawing.Size(1184, 704)
        Me.flpMain.TabIndex = 0
        '
        'TabControlTools
        '
        Me.TabControlTools.Controls.Add(Me.TabPageBatch)
        Me.TabControlTools.Controls.Add(Me.TabPageItemInfo)
        Me.TabControlTools.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlTools.Location = New System.Drawing.Point(0, 0)
        Me.TabControlTools.Name = "TabControlTools"
        Me.TabControlTools.SelectedIndex = 0
        Me.TabControlTools.Size = New System.Drawing.Size(400, 704)
        Me.TabControlTools.TabIndex = 0
        '
        'TabPageBatch
        '
        Me.TabPageBatch.Controls.Add(Me.TabControlBatch)
        Me.TabPageBatch.Location = New System.Drawing.Point(4, 22)
        Me.TabPageBatch.Name = "TabPageBatch"
        Me.TabPageBatch.Size = New System.Drawing.Size(392, 678)
        Me.TabPageBatch.TabIndex = 0
        Me.TabPageBatch.Text = "Batch"
        Me.TabPageBatch.UseVisualStyleBackColor = True
        '
        'TabControlBatch
        '
        Me.TabControlBatch.Controls.Add(Me.TabPageBatchList)
        Me.TabControlBatch.Controls.Add(Me.TabPagePropertyGrid)
        Me.TabControlBatch.Controls.Add(Me.TabPageBomGrid)
        Me.TabControlBatch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlBatch.Location = New System.Drawing.Point(0, 0)
        Me.TabControlBatch.Name = "TabControlBatch"
        Me.TabControlBatch.SelectedIndex = 0
        Me.TabControlBatch.Size = New System.Drawing.Size(392, 678)
        Me.TabControlBatch.TabIndex = 0
        '
        'TabPageBatchList
        '
        Me.TabPageBatchList.Location = New System.Drawing.Point(4, 22)
        Me.TabPageBatchList.Name = "TabPageBatchList"
        Me.TabPageBatchList.Size = New System.Drawing.Size(384, 652)
        Me.TabPageBatchList.TabIndex = 0
        Me.TabPageBatchList.Text = "Batch list"
        Me.TabPageBatchList.UseVisualStyleBackColor = True
        '
        'TabPagePropertyGrid
        '
        Me.TabPagePropertyGrid.Controls.Add(Me.dgvPropertyGrid)
        Me.TabPagePropertyGrid.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePropertyGrid.Name = "TabPagePropertyGrid"
        Me.TabPagePropertyGrid.Size = New System.Drawing.Size(384, 652)
        Me.TabPagePropertyGrid.TabIndex = 1
        Me.TabPagePropertyGrid.Text = "Properties"
        Me.TabPagePropertyGrid.UseVisualStyleBackColor = True
        '
        'dgvPropertyGrid
        '
        Me.dgvPropertyGrid.AllowUserToAddRows = False
        Me.dgvPropertyGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPropertyGrid.Location = New System.Drawing.Point(0, 0)
        Me.dgvPropertyGrid.Name = "dgvPropertyGrid"
        Me.dgvPropertyGrid.Size = New System.Drawing.Size(384, 652)
        Me.dgvPropertyGrid.TabIndex = 0
        '
        'TabPageBomGrid
        '
        Me.TabPageBomGrid.Controls.Add(Me.dgvBomGrid)
        Me.TabPageBomGrid.Location = New System.Drawing.Point(4, 22)
        Me.TabPageBomGrid.Name = "TabPageBomGrid"
        Me.TabPageBomGrid.Size = New System.Drawing.Size(384, 652)
        Me.TabPageBomGrid.TabIndex = 2
        Me.TabPageBomGrid.Text = "BOM"
        Me.TabPageBomGrid.UseVisualStyleBackColor = True
        '
        'dgvBomGrid
        '
        Me.dgvBomGrid.AllowUserToAddRows = False
        Me.dgvBomGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvBomGrid.Location = New System.Drawing.Point(0, 0)
        Me.dgvBomGrid.Name = "dgvBomGrid"
        Me.dgvBomGrid.Size = New System.Drawing.Size(384, 652)
        Me.dgvBomGrid.TabIndex = 0
        '
        'TabPageItemInfo
        '
        Me.TabPageItemInfo.Controls.Add(Me.lsvItemInfo)
        Me.TabPageItemInfo.Location = New System.Drawing.Point(4, 22)
        Me.TabPageItemInfo.Name = "TabPageItemInfo"
        Me.TabPageItemInfo.Size = New System.Drawing.Size(392, 678)
        Me.TabPageItemInfo.TabIndex = 1
        Me.TabPageItemInfo.Text = "Item info"
        Me.TabPageItemInfo.UseVisualStyleBackColor = True
        '
        'lsvItemInfo
        '
        Me.lsvItemInfo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colPropertyName, Me.colPropertyConfiguration, Me.colPropertyValue, Me.colPropertyEvaluatedValue})
        Me.lsvItemInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvItemInfo.FullRowSelect = True
        Me.lsvItemInfo.Location = New System.Drawing.Point(0, 0)
        Me.lsvItemInfo.Name = "lsvItemInfo"
        Me.lsvItemInfo.Size = New System.Drawing.Size(392, 678)
        Me.lsvItemInfo.TabIndex = 0
        Me.lsvItemInfo.UseCompatibleStateImageBehavior = False
        Me.lsvItemInfo.View = System.Windows.Forms.View.Details
        '
        'colPropertyName
        '
        Me.colPropertyName.Text = "Property"
        Me.colPropertyName.Width = 100
        '
        'colPropertyConfiguration
        '
        Me.colPropertyConfiguration.Text = "Configuration"
        Me.colPropertyConfiguration.Width = 90
        '
        'colPropertyValue
        '
        Me.colPropertyValue.Text = "Value"
        Me.colPropertyValue.Width = 90
        '
        'colPropertyEvaluatedValue
        '
        Me.colPropertyEvaluatedValue.Text = "Evaluated value"
        Me.colPropertyEvaluatedValue.Width = 90
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.White
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblStatus.Location = New System.Drawing.Point(0, 738)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(1184, 23)
        Me.lblStatus.TabIndex = 2
        Me.lblStatus.Text = "Ready"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmsViewerPanel
        '
        Me.cmsViewerPanel.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdOpenInSolidWorks, Me.cmdOpenInSolidWorksResolved, Me.cmdOpenInSolidWorksLightweight, Me.cmdOpenInSolidWorksLargeDesignReview, Me.cmdAddToBatchList, Me.cmdAddItemToHomePage, Me.cmdRemoveItemFromHomePage, Me.cmdReplaceDirectory, Me.cmdDeleteFileFromDirectory})
        Me.cmsViewerPanel.Name = "cmsViewerPanel"
        Me.cmsViewerPanel.Size = New System.Drawing.Size(280, 202)
        '
        'cmdOpenInSolidWorks
        '
        Me.cmdOpenInSolidWorks.Name = "cmdOpenInSolidWorks"
        Me.cmdOpenInSolidWorks.Size = New System.Drawing.Size(279, 22)
        Me.cmdOpenInSolidWorks.Text = "Open in SolidWorks"
        '
        'cmdOpenInSolidWorksResolved
        '
        Me.cmdOpenInSolidWorksResolved.Name = "cmdOpenInSolidWorksResolved"
        Me.cmdOpenInSolidWorksResolved.Size = New System.Drawing.Size(279, 22)
        Me.cmdOpenInSolidWorksResolved.Text = "Open resolved"
        '
        'cmdOpenInSolidWorksLightweight
        '
        Me.cmdOpenInSolidWorksLightweight.Name = "cmdOpenInSolidWorksLightweight"
        Me.cmdOpenInSolidWorksLightweight.Size = New System.Drawing.Size(279, 22)
        Me.cmdOpenInSolidWorksLightweight.Text = "Open lightweight"
        '
        'cmdOpenInSolidWorksLargeDesignReview
        '
        Me.cmdOpenInSolidWorksLargeDesignReview.Name = "cmdOpenInSolidWorksLargeDesignReview"
        Me.cmdOpenInSolidWorksLargeDesignReview.Size = New System.Drawing.Size(279, 22)
        Me.cmdOpenInSolidWorksLargeDesignReview.Text = "Open in large design review"
        '
        'cmdAddToBatchList
        '
        Me.cmdAddToBatchList.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAddToBatchList_ItemOnly, Me.cmdAddToBatchList_WithReferences, Me.cmdAddToBatchList_ItemDirectory})
        Me.cmdAddToBatchList.Name = "cmdAddToBatchList"
        Me.cmdAddToBatchList.Size = New System.Drawing.Size(279, 22)
        Me.cmdAddToBatchList.Text = "Add to batch list"
        '
        'cmdAddToBatchList_ItemOnly
        '
        Me.cmdAddToBatchList_ItemOnly.Name = "cmdAddToBatchList_ItemOnly"
        Me.cmdAddToBatchList_ItemOnly.Size = New System.Drawing.Size(200, 22)
        Me.cmdAddToBatchList_ItemOnly.Text = "Item only"
        '
        'cmdAddToBatchList_WithReferences
        '
        Me.cmdAddToBatchList_WithReferences.Name = "cmdAddToBatchList_WithReferences"
        Me.cmdAddToBatchList_WithReferences.Size = New System.Drawing.Size(200, 22)
        Me.cmdAddToBatchList_WithReferences.Text = "Item with references"
        '
        'cmdAddToBatchList_ItemDirectory
        '
        Me.cmdAddToBatchList_ItemDirectory.Name = "cmdAddToBatchList_ItemDirectory"
        Me.cmdAddToBatchList_ItemDirectory.Size = New System.Drawing.Size(200, 22)
        Me.cmdAddToBatchList_ItemDirectory.Text = "Item directory"
        '
        'cmdAddItemToHomePage
        '
        Me.cmdAddItemToHomePage.Name = "cmdAddItemToHomePage"
        Me.cmdAddItemToHomePage.Size = New System.Drawing.Size(279, 22)
        Me.cmdAddItemToHomePage.Text = "Add item to startpage"
        '
        'cmdRemoveItemFromHomePage
        '
        Me.cmdRemoveItemFromHomePage.Name = "cmdRemoveItemFromHomePage"
        Me.cmdRemoveItemFromHomePage.Size = New System.Drawing.Size(279, 22)
        Me.cmdRemoveItemFromHomePage.Text = "Remove Item from Startpage"
        '
        'cmdReplaceDirectory
        '
        Me.cmdReplaceDirectory.Name = "cmdReplaceDirectory"
        Me.cmdReplaceDirectory.Size = New System.Drawing.Size(279, 22)
        Me.cmdReplaceDirectory.Text = "Replace directory"
        '
        'cmdDeleteFileFromDirectory
        '
        Me.cmdDeleteFileFromDirectory.Name = "cmdDeleteFileFromDirectory"
        Me.cmdDeleteFileFromDirectory.Size = New System.Drawing.Size(279, 22)
        Me.cmdDeleteFileFromDirectory.Text = "Delete file from directory"
        '
        'TimerSearchResultCount
        '
        Me.TimerSearchResultCount.Interval = 500
        '
        'frmNV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 680)
        Me.Controls.Add(Me.scMain)
        Me.Controls.Add(Me.flpTop)
        Me.Controls.Add(Me.lblStatus)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmNV"
        Me.Text = "QuaroRia"
        Me.flpTop.ResumeLayout(False)
        Me.flpTop.PerformLayout()
        CType(Me.imgWaitSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scMain.Panel1.ResumeLayout(False)
        Me.scMain.Panel2.ResumeLayout(False)
        Me.scMain.ResumeLayout(False)
        Me.TabControlTools.ResumeLayout(False)
        Me.TabPageBatch.ResumeLayout(False)
        Me.TabControlBatch.ResumeLayout(False)
        Me.TabPagePropertyGrid.ResumeLayout(False)
        CType(Me.dgvPropertyGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageBomGrid.ResumeLayout(False)
        CType(Me.dgvBomGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageItemInfo.ResumeLayout(False)
        Me.cmsViewerPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents flpTop As FlowLayoutPanel
    Friend WithEvents btnBack As Button
    Friend WithEvents txtSearch As TextBox
    Friend WithEvents optAllItems As RadioButton
    Friend WithEvents optSelectedItems As RadioButton
    Friend WithEvents imgWaitSearch As PictureBox
    Friend WithEvents lblSearchResultCounter As Label
    Friend WithEvents scMain As SplitContainer
    Friend WithEvents flpMain As FlowLayoutPanel
    Friend WithEvents TabControlTools As TabControl
    Friend WithEvents TabPageBatch As TabPage
    Friend WithEvents TabControlBatch As TabControl
    Friend WithEvents TabPageBatchList As TabPage
    Friend WithEvents TabPagePropertyGrid As TabPage
    Friend WithEvents dgvPropertyGrid As DataGridView
    Friend WithEvents TabPageBomGrid As TabPage
    Friend WithEvents dgvBomGrid As DataGridView
    Friend WithEvents TabPageItemInfo As TabPage
    Friend WithEvents lsvItemInfo As ListView
    Friend WithEvents colPropertyName As ColumnHeader
    Friend WithEvents colPropertyConfiguration As ColumnHeader
    Friend WithEvents colPropertyValue As ColumnHeader
    Friend WithEvents colPropertyEvaluatedValue As ColumnHeader
    Friend WithEvents lblStatus As VelsaZo.StatusLabel
    Friend WithEvents cmsViewerPanel As ContextMenuStrip
    Friend WithEvents cmdOpenInSolidWorks As ToolStripMenuItem
    Friend WithEvents cmdOpenInSolidWorksResolved As ToolStripMenuItem
    Friend WithEvents cmdOpenInSolidWorksLightweight As ToolStripMenuItem
    Friend WithEvents cmdOpenInSolidWorksLargeDesignReview As ToolStripMenuItem
    Friend WithEvents cmdAddToBatchList As ToolStripMenuItem
    Friend WithEvents cmdAddToBatchList_ItemOnly As ToolStripMenuItem
    Friend WithEvents cmdAddToBatchList_WithReferences As ToolStripMenuItem
    Friend WithEvents cmdAddToBatchList_ItemDirectory As ToolStripMenuItem
    Friend WithEvents cmdAddItemToHomePage As ToolStripMenuItem
    Friend WithEvents cmdRemoveItemFromHomePage As ToolStripMenuItem
    Friend WithEvents cmdReplaceDirectory As ToolStripMenuItem
    Friend WithEvents cmdDeleteFileFromDirectory As ToolStripMenuItem
    Friend WithEvents BackgroundWorkerOpenInSW As System.ComponentModel.BackgroundWorker
    Friend WithEvents TimerSearchResultCount As Timer
End Class
