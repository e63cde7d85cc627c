''' <summary>
''' Orders nodes and list items for sorting. Items with the same extension sort by text; otherwise
''' they sort by a rank: part, then assembly, then drawing. ListviewComparer reuses the tree rule
''' through temporary nodes. Settings nodes sort by name, except "Page Settings".
''' </summary>
Public Class TreeNodeComparer
	Implements IComparer

	Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
		Dim tx As Integer
		Dim ty As Integer

		Dim ox As NV_TreeNode = x
		Dim oy As NV_TreeNode = y

		' Extensions that differ only in case skip the text comparison and get the same rank, so
		' they compare equal.
		If ox.Extension = oy.Extension Then
			Return String.Compare(ox.Text, oy.Text)
		Else
			' An unlisted extension leaves tx at 0, so it ranks with parts.
			Select Case UCase(ox.Extension)
				Case ".SLDPRT"
					tx = 0
				Case ".SLDASM"
					tx = 1
				Case ".SLDDRW"
					tx = 2
			End Select

			Select Case UCase(oy.Extension)
				Case ".SLDPRT"
					ty = 0
				Case ".SLDASM"
					ty = 1
				Case ".SLDDRW"
					ty = 2
			End Select

			' Single-digit strings order like numbers: ".SLDPRT" against ".SLDDRW" compares "0"
			' with "2" and returns a negative value.
			Return String.Compare(tx.ToString, ty.ToString)
		End If
	End Function
End Class

Public Class ListviewComparer
	Implements IComparer

	''' <summary>
	''' Same rule as TreeNodeComparer: same extension by text, else part, assembly, drawing.
	''' </summary>
	Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
		Dim ox As NV_ListviewItem = x
		Dim oy As NV_ListviewItem = y

		Return New TreeNodeComparer().Compare(New NV_TreeNode With {.Extension = ox.Extension, .Text = ox.Text},
		                                      New NV_TreeNode With {.Extension = oy.Extension, .Text = oy.Text})
	End Function
End Class

Public Class TreeNodeComparer_Settings
	Implements IComparer

	Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
		Dim ox As NV_TreeNode_Settings = x
		Dim oy As NV_TreeNode_Settings = y

		' Any comparison involving "Page Settings" returns equal, so its place is left to the sort
		' algorithm.
		If ox.Name = "Page Settings" Or oy.Name = "Page Settings" Then
			Return 0
		Else
			Return String.Compare(ox.Name, oy.Name)
		End If
	End Function
End Class
