' Two ListViewItem subclasses that carry extra data beside the displayed row. NV_ListviewItem
' holds file-location parts, an XElement, description text, a quantity and a configuration name,
' and its copy constructor moves those plus the base Name, Text, Checked and ImageIndex into a new
' item. NV_ListviewItem_Property ties the item's icon to a property-type enum, so setting
' PropertyType also picks the ImageIndex.
Option Strict On
Imports System.Xml.Linq

Public Class NV_ListviewItem
  Inherits ListViewItem

#Region " Properties "
  Public Property Path As String

  Public Property FileName As String

  Public Property FileNameWithoutExtension As String

  Public Property Extension As String

  Public Property DirectoryName As String

  Public Property xEle As XElement

  Public Property DescriptionProp As String

  Public Property DescriptionFileProp As String

  Public Property Qty As Integer

  Public Property ConfigName As String
#End Region

#Region " New "
  Public Sub New()

  End Sub

  ''' <summary>
  ''' Copies field by field, so xEle ends up as the same XElement in both items. Base members not
  ''' listed here, such as SubItems and Tag, keep their defaults in the new item.
  ''' </summary>
  Public Sub New(ByVal LVI As NV_ListviewItem)
    Path = LVI.Path
    FileName = LVI.FileName
    FileNameWithoutExtension = LVI.FileNameWithoutExtension
    Extension = LVI.Extension
    DirectoryName = LVI.DirectoryName
    xEle = LVI.xEle
    DescriptionProp = LVI.DescriptionProp
    DescriptionFileProp = LVI.DescriptionFileProp
    Qty = LVI.Qty
    ConfigName = LVI.ConfigName
    Name = LVI.Name
    Text = LVI.Text
    Checked = LVI.Checked
    ImageIndex = LVI.ImageIndex
  End Sub
#End Region

End Class

Public Class NV_ListviewItem_Property
  Inherits ListViewItem

  Private _PropertyType As PropertyType_e
  Public Enum PropertyType_e As Integer
    Custom = 0
    ConfigurationSpecific = 1
    SystemCustom = 3
    SystemConfigurationSpecific = 4
  End Enum
  Public Property PropertyType() As PropertyType_e
    Get
      Return _PropertyType
    End Get
    Set(ByVal value As PropertyType_e)
      _PropertyType = value
      ' Select Case True takes the first matching case, and both system types share image 2. A
      ' value outside the listed members, such as 2, leaves ImageIndex unchanged.
      Select Case True
        Case PropertyType = PropertyType_e.Custom
          ImageIndex = 0
        Case PropertyType = PropertyType_e.ConfigurationSpecific
          ImageIndex = 1
        Case PropertyType = PropertyType_e.SystemCustom
          ImageIndex = 2
        Case PropertyType = PropertyType_e.SystemConfigurationSpecific
          ImageIndex = 2
      End Select
    End Set
  End Property

  Public Sub New()

  End Sub
End Class
