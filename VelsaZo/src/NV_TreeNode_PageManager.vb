''' <summary>
''' Page manager node. NodeType decides whether it stands for a settings file, page, sub page or the
''' manager itself.
''' </summary>
Public Class NV_TreeNode_PageManager
  Inherits TreeNode

#Region "Properties"
  Public Property PathSettingsFile As String
  Public Property PageName As String
  Public Property IsActive As Boolean = False
  Public Enum NodeType_e
    SettingFile = 1
    Page = 2
    SubPage = 3
    PageManager = 4
  End Enum
  Public Property NodeType As NodeType_e
#End Region

#Region "New"
  Public Sub New()

  End Sub

  ''' <summary>
  ''' Copies only the fields listed here. Child nodes and Tag stay behind.
  ''' </summary>
  Public Sub New(ByVal TN As NV_TreeNode_PageManager)
    'These are the properties of the inherited class
    Name = TN.Name
    Text = TN.Text
    Checked = TN.Checked
    ImageIndex = TN.ImageIndex
    SelectedImageIndex = TN.SelectedImageIndex
    'These are the new properties from this class
    PathSettingsFile = TN.PathSettingsFile
    PageName = TN.PageName
    IsActive = TN.IsActive
    NodeType = TN.NodeType

  End Sub

#End Region

End Class
