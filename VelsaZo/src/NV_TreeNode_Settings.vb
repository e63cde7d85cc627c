' A TreeNode subclass for settings trees that stores a file's path parts, its XElement and a
' description, plus a node-kind enum. It can be built empty, cloned from another node, or filled
' from an XElement whose L, F and E attributes give folder, bare file name and extension.
Imports System.Xml.Linq

Public Class NV_TreeNode_Settings
  Inherits TreeNode

#Region "Properties"
  Public Property Path As String

  Public Property FileName As String

  Public Property FileNameWithoutExtension As String

  Public Property Extension As String

  Public Property DirectoryName As String

  Public Property xSET As XElement

  Public Property Description As String

  Public Enum TreeNodeType_e
    Pages = 0
    Page = 1
    SubPage = 2
    Folder = 3
    Path = 4
    Settings = 5
  End Enum
  Public Property xType As TreeNodeType_e

#End Region

#Region "New"
  Public Sub New()

  End Sub

  ''' <summary>
  ''' xType is not transferred, so the new node starts at its default, Pages. xSET is shared by
  ''' reference.
  ''' </summary>
  Public Sub New(ByVal TN As NV_TreeNode_Settings)
    Name = TN.Name
    Text = TN.Text
    Checked = TN.Checked
    ImageIndex = TN.ImageIndex
    SelectedImageIndex = TN.SelectedImageIndex
    Path = TN.Path
    FileName = TN.FileName
    FileNameWithoutExtension = TN.FileNameWithoutExtension
    Extension = TN.Extension
    DirectoryName = TN.DirectoryName
    xSET = TN.xSET
    Description = TN.Description
  End Sub

  Public Sub New(x As XElement)
    Name = x.@L & "\" & x.@F & x.@E
    Text = String.Empty
    Checked = False
    ImageIndex = 0
    SelectedImageIndex = 0

    Path = x.@L & "\" & x.@F & x.@E
    FileName = x.@F & x.@E
    FileNameWithoutExtension = x.@F
    Extension = x.@E
    DirectoryName = x.@L
    xSET = x
    Description = String.Empty
  End Sub
#End Region

End Class
