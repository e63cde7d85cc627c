' A TreeNode subclass that carries a file's path parts, its XElement, description text, a quantity
' and a configuration name, plus several BOM count fields. It can be built empty, cloned from
' another node, or built from an XElement whose L, F and E attributes supply folder, bare file
' name and extension.
Imports System.Xml.Linq

Public Class NV_TreeNode
  Inherits TreeNode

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

  'These are used in the BOM.
  Public Property IsBreakNode As Boolean
  Public Property CompInfoQtyExcluded As Integer
  Public Property CompInfoQtyNonExcluded As Integer
  Public Property CompInfoQtyEnvelope As Integer
  Public Property CompInfoQtyNonEnvelope As Integer
  Public Property CompInfoQtyExcludedOrEnvelope As Integer
  Public Property QtyUserOverride As Integer
#End Region

#Region " New "
  Public Sub New()

  End Sub

  ''' <summary>
  ''' Copies base display values and every added property, and xEle is shared by reference. Base
  ''' members not listed, such as child Nodes and Tag, stay at their defaults.
  ''' </summary>
  Public Sub New(ByVal TN As NV_TreeNode)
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
    xEle = TN.xEle
    DescriptionProp = TN.DescriptionProp
    DescriptionFileProp = TN.DescriptionFileProp
    Qty = TN.Qty
    ConfigName = TN.ConfigName

    'These are used in the BOM.
    IsBreakNode = TN.IsBreakNode
    CompInfoQtyExcluded = TN.CompInfoQtyExcluded
    CompInfoQtyNonExcluded = TN.CompInfoQtyNonExcluded
    CompInfoQtyEnvelope = TN.CompInfoQtyEnvelope
    CompInfoQtyNonEnvelope = TN.CompInfoQtyNonEnvelope
    CompInfoQtyExcludedOrEnvelope = TN.CompInfoQtyExcludedOrEnvelope
    QtyUserOverride = TN.QtyUserOverride
  End Sub

  Public Sub New(x As XElement)
    ' Name and Path are built the same way. With L="C:\Parts", F="Bracket" and E=".SLDPRT" this
    ' gives C:\Parts\Bracket.SLDPRT, so E must include its dot. A missing attribute reads as
    ' Nothing and joins as empty text.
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
    xEle = x
    DescriptionProp = String.Empty
    DescriptionFileProp = String.Empty
    ' The BOM fields are not set here and keep their default zero and False.
    Qty = 0
    ConfigName = String.Empty
  End Sub
#End Region

End Class
