''' <summary>
''' Confirmation dialog for a drop. On load it turns the XML items NetSW returns for the file named
''' in lblFileToDrop into list rows, each with its name, folder, icon and source element, and then
''' sorts the rows and fits the columns. OK and Cancel only set DialogResult and close, so the
''' caller acts on the answer.
''' </summary>
Public Class frmDropSolidWorksFile

    ''' <summary>
    ''' Lists the file in lblFileToDrop and, for an assembly, every file it references, as NetSW
    ''' reads them. The caller sets lblFileToDrop before ShowDialog.
    ''' </summary>
    Private Sub frmDropSolidWorksFile_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim netSW As New NetSldWorks.NetSW
        Dim xItems As List(Of XElement) = netSW.Get_xItems(New List(Of String) From {lblFileToDrop.Text}, True)
        lsvFiles.Items.Clear()
        If xItems Is Nothing Then Exit Sub
        lsvFiles.BeginUpdate()
        For Each x In xItems
            ' The path joins L, a backslash, F and E: L "C:\A", F "Bolt" and E ".SLDPRT" give
            ' C:\A\Bolt.SLDPRT.
            Dim lvi As New NV_ListviewItem With {
                .Path = x.@L & "\" & x.@F & x.@E,
                .FileName = x.@F & x.@E,
                .FileNameWithoutExtension = x.@F,
                .Extension = x.@E,
                .DirectoryName = x.@L,
                .xEle = x
            }
            lvi.Text = lvi.FileNameWithoutExtension
            lvi.SubItems.Add(lvi.DirectoryName)
            ' UCase makes the test ignore case. Any other extension gets index -1, which shows no
            ' icon.
            Select Case UCase(lvi.Extension)
                Case ".SLDPRT"
                    lvi.ImageIndex = frmNV.imglsvIcons.part
                Case ".SLDASM"
                    lvi.ImageIndex = frmNV.imglsvIcons.assembly
                Case ".SLDDRW"
                    lvi.ImageIndex = frmNV.imglsvIcons.drawing
                Case Else
                    lvi.ImageIndex = -1
            End Select
            lsvFiles.Items.Add(lvi)
        Next
        lsvFiles.EndUpdate()
        lsvFiles.ListViewItemSorter = New ListviewComparer
        lsvFiles.Sort()
        lsvFiles.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
