' Implements a tile in the viewer's flow panel that shows one file's image and passes clicks,
' drags and tool-button presses on to frmNV, which owns the context menu, the search stack, the
' batch lists and the SolidWorks connections. Most handlers first store the tile in
' frmNV.ViewerPanelLastClicked, and later steps read the path from there rather than from Me.
' MouseDown, MouseMove and MouseUp share the press state: a left press held past 100 ms and then
' moved becomes a drag, and anything else is handled as a click on release. Plain and Shift drags
' go through the Windows drag-and-drop loop, while a Ctrl drag is finished in MouseUp by copying
' the files picked in a dialog into the active SolidWorks assembly's folder and adding a
' component. Every handler catches its own exceptions and logs them through frmNV.ErrorHandling
' into frmNV.dtError.
Option Compare Text
Imports System.IO
Imports System.Reflection
Imports QuaroRia.frmNV
Imports VelsaZo
Imports SW = SolidWorks.Interop.sldworks
Public Class UserControlViewerPanel

    ''' <summary>
    ''' Full path of the file this tile shows. It is checked with FileExists before any drag or menu
    ''' build, and it becomes the drag payload, the batch-list row and the SolidWorks open target.
    ''' </summary>
    Public Property Path As String
    Public Property FileName As String
    Public Property FileNameWithoutExtension As String
    ''' <summary>
    ''' Read through ViewerPanelLastClicked when the context menu is built, to decide whether the
    ''' assembly-only open modes are shown.
    ''' </summary>
    Public Property Extension As String
    ''' <summary>
    ''' On the home page a missing DirectoryName makes the right-click menu offer Replace directory.
    ''' </summary>
    Public Property DirectoryName As String
    Public Property ConfigName As String
    Public Property FileFound As Boolean = False
    ''' <summary>
    ''' Its E attribute is read as the extension on a left click, and the element itself is passed
    ''' to the property usage panel.
    ''' </summary>
    Public Property xEle As Xml.Linq.XElement
    Public Property PathParent As String
    Public Property ViewerPanelXeleType As ViewerPanelXeleType_e
    Public Property BorderColor As Color
    ''' <summary>
    ''' MouseIsDown, IsDrag and StopWatchIsDrag together tell a click from a drag. IsDrag is set
    ''' only for Ctrl and Shift drags and is cleared in MouseUp, or when a Shift drag's drop ends.
    ''' </summary>
    Private MouseIsDown As Boolean = False
    Private IsDrag As Boolean = False
    Private StopWatchIsDrag As New Stopwatch
    ''' <summary>
    ''' Starts a possible click or drag. The stopwatch is reset before Start so ElapsedMilliseconds
    ''' counts from this press only, and MouseMove compares it against 100 ms.
    ''' </summary>
    Friend Sub imgMain_MouseDown(sender As Object, e As MouseEventArgs) Handles imgMain.MouseDown
        Try
            ' Set before anything else so the menu commands and MouseUp's Ctrl-drop path act on
            ' this tile.
            frmNV.ViewerPanelLastClicked = Me
            StopWatchIsDrag.Reset()
            StopWatchIsDrag.Start()
            MouseIsDown = True
        Catch ex As Exception
            frmNV.ErrorHandling(frmNV.dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub
    ''' <summary>
    ''' Turns a held left press into a drag once the press has lasted more than 100 ms, choosing the
    ''' kind of drag from the modifier keys held at that moment.
    ''' </summary>
    Friend Sub imgMain_MouseMove(sender As Object, e As MouseEventArgs) Handles imgMain.MouseMove

        Try
            ' Any movement over the image shows the side tools and starts the timer that hides
            ' them again when the pointer leaves.
            tlpLeftTools.Visible = True
            TimerHideTools.Start()
            If MouseIsDown Then
                If e.Button = Windows.Forms.MouseButtons.Left Then
                    ' Example: press at 0 ms, a move at 60 ms does nothing, and a move at 120 ms
                    ' starts the drag. Clearing MouseIsDown means MouseUp will not also treat the
                    ' release as a click, and later moves in the same press do not start a second
                    ' drag.
                    If StopWatchIsDrag.ElapsedMilliseconds > 100 Then
                        MouseIsDown = False
                        If e.Button = Windows.Forms.MouseButtons.Left Then
                            ' Only tiles whose file is on disk can be dragged, and no modifier
                            ' combination is acted on otherwise.
                            If My.Computer.FileSystem.FileExists(Path) Then
                                Select Case True
                                    ' Plain drag: hands real file paths to the drop target. If any
                                    ' tiles are checked, the checked paths are dragged instead of
                                    ' this tile's path, even when this tile is not checked itself.
                                    Case (ModifierKeys And Keys.Control) = 0 And (ModifierKeys And Keys.Shift) = 0
                                        ' The flow panel's own drop handling is switched off for
                                        ' the drag, so dropping back onto the viewer does not act
                                        ' on the files, and it is restored after DoDragDrop
                                        ' returns.
                                        frmNV.flpMain.AllowDrop = False
                                        Dim lstCheckedPath As New List(Of String)(frmNV.GetCheckedViewerPanel_Path)
                                        Dim lstDragDrop As New List(Of String)
                                        If lstCheckedPath.Any Then
                                            lstDragDrop = frmNV.GetCheckedViewerPanel_Path()
                                        Else
                                            lstDragDrop.Add(Path)
                                        End If
                                        ' The array is stored under the FileDrop format so
                                        ' Explorer and other programs receive the drop as a list
                                        ' of files.
                                        Dim dataObj As New DataObject(DataFormats.FileDrop, lstDragDrop.ToArray)
                                        dataObj.SetData(DataFormats.FileDrop, lstDragDrop.ToArray)
                                        ' DoDragDrop blocks until the user drops or cancels, so
                                        ' the line after it runs only once the drag has ended.
                                        DoDragDrop(dataObj, DragDropEffects.Copy)
                                        frmNV.flpMain.AllowDrop = True
                                    ' Ctrl drag: no drag-and-drop loop is started. IsDrag and the
                                    ' copy cursor mark the press, and MouseUp finishes the job by
                                    ' checking whether the release landed in SolidWorks.
                                    Case (ModifierKeys And Keys.Control) <> 0
                                        IsDrag = True
                                        Cursor = New Cursor(My.Resources.CursorDragCopy.GetHicon())
                                    ' Shift drag: drags picture files instead of model files, by
                                    ' writing the shown image of each checked tile, or of this
                                    ' tile alone, to the temp folder as PNG.
                                    Case (ModifierKeys And Keys.Shift) <> 0
                                        IsDrag = True
                                        frmNV.flpMain.AllowDrop = False
                                        Dim lstCheckedViewerPanel As New List(Of UserControlViewerPanel)(frmNV.GetCheckedViewerPanel)
                                        Dim lstTempImagePaths As New List(Of String)
                                        If lstCheckedViewerPanel.Any Then
                                            For Each vpChecked In lstCheckedViewerPanel
                                                ' Temp name is the model's base name plus .png.
                                                ' Example: Bracket.SLDPRT and Bracket.SLDDRW both
                                                ' map to Bracket.png, so the second Save overwrites
                                                ' the first and the Contains test keeps one entry.
                                                Dim strImageDropFilePath As String = System.IO.Path.GetTempPath + System.IO.Path.GetFileNameWithoutExtension(vpChecked.Path) + ".png"
                                                Dim img As Image = vpChecked.imgMain.Image
                                                img.Save(strImageDropFilePath, Imaging.ImageFormat.Png)
                                                If Not lstTempImagePaths.Contains(strImageDropFilePath, StringComparer.OrdinalIgnoreCase) Then
                                                    lstTempImagePaths.Add(strImageDropFilePath)
                                                End If
                                            Next
                                        Else
                                            Dim strImageDropFilePath As String = System.IO.Path.GetTempPath + System.IO.Path.GetFileNameWithoutExtension(Path) + ".png"
                                            Dim img As Image = imgMain.Image
                                            img.Save(strImageDropFilePath, Imaging.ImageFormat.Png)
                                            If Not lstTempImagePaths.Contains(strImageDropFilePath, StringComparer.OrdinalIgnoreCase) Then
                                                lstTempImagePaths.Add(strImageDropFilePath)
                                            End If
                                        End If
                                        ' Same FileDrop packaging as the plain drag, but with the
                                        ' temporary PNG paths.
                                        Dim dataObj2 As New DataObject(DataFormats.FileDrop, lstTempImagePaths.ToArray)
                                        dataObj2.SetData(DataFormats.FileDrop, lstTempImagePaths.ToArray)
                                        DoDragDrop(dataObj2, DragDropEffects.Copy)
                                        ' The temp PNGs are deleted once the drop has ended. Each
                                        ' delete has its own Try so one locked file is logged and
                                        ' the rest are still removed.
                                        For Each getPath In lstTempImagePaths
                                            Try
                                                My.Computer.FileSystem.DeleteFile(getPath)
                                            Catch ex As Exception
                                                frmNV.ErrorHandling(frmNV.dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
                                            End Try
                                        Next
                                        frmNV.flpMain.AllowDrop = True
                                        ' The drag took the release, so MouseUp does not clear IsDrag.
                                        IsDrag = False
                                    Case Else
                                End Select
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Restores the drop target and cursor, so a failure in the middle of a drag does not
            ' leave the viewer refusing drops or showing the copy cursor.
            frmNV.flpMain.AllowDrop = True
            Cursor = Cursors.Default
            frmNV.ErrorHandling(frmNV.dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    ''' <summary>
    ''' Finishes a press. Without IsDrag the release is a click: a left click opens the references
    ''' of an assembly or drawing, and a right click builds and shows the shared context menu. With
    ''' IsDrag, a Ctrl drag ends here.
    ''' </summary>
    Friend Sub imgMain_MouseUp(sender As Object, e As MouseEventArgs) Handles imgMain.MouseUp
        Try
            If Not IsDrag Then
                ' Only a press that MouseMove did not turn into a drag is treated as a click.
                If MouseIsDown Then
                    MouseIsDown = False
                    If e.Button = Windows.Forms.MouseButtons.Left Then
                        ' In full screen a left click only leaves full screen.
                        If frmNV.IsFullScreen = True Then
                            frmNV.ExitFullscreen()
                            Exit Sub
                        End If
                        ' The extension comes from the E attribute of xEle and is upper-cased, so
                        ' .sldasm and .SLDASM both match.
                        Dim strExt As String = xEle.@E.ToUpper
                        If strExt = ".SLDASM" OrElse strExt = ".SLDDRW" Then
                            ' A left click shows references only when
                            ' frmNV.GetReferencesViewerPanel returns at least one; otherwise the
                            ' code falls through and nothing else happens for the left button.
                            Dim lstRefs As New List(Of String)(frmNV.GetReferencesViewerPanel(Me))
                            If lstRefs.Count Then
                                ' The new search-stack entry holds the parent path, its display
                                ' name, the reference list to show, a scroll position starting at
                                ' the top and an ID equal to the stack size before the push.
                                Dim htNewStackItem As New Hashtable

                                htNewStackItem.Add("Path", Path)
                                htNewStackItem.Add("Name", System.IO.Path.GetFileNameWithoutExtension(System.IO.Path.GetFileName(Path)))
                                htNewStackItem.Add("Items", lstRefs)
                                htNewStackItem.Add("ScrollPosition", 0)
                                htNewStackItem.Add("ID", SearchStack.Count)
                                ' Example: with three items on the stack and the active item's ID
                                ' at 2, the new entry gets ID 3 and type Hierarchy. If the active
                                ' ID were 1, the user has stepped back, so the new entry is tagged
                                ' HierarchyNew.
                                If htActiveStackItem("ID") = SearchStack.Count - 1 Then
                                    htNewStackItem.Add("Type", StackType_e.Hierarchy)
                                Else
                                    htNewStackItem.Add("Type", StackType_e.HierarchyNew)
                                End If
                                SearchStack.Push(htNewStackItem)
                                ' Pushing before UpdateViewer lets the viewer show the entry that
                                ' is now on top of the stack; focus returns to the flow panel
                                ' afterwards.
                                frmNV.UpdateViewer(htNewStackItem, True, Nothing)
                                frmNV.flpMain.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                    ' The right button builds the shared cmsViewerPanel from scratch on every
                    ' click, because one menu serves all tiles and keeps the visibility and text
                    ' left by the previous tile.
                    If e.Button = Windows.Forms.MouseButtons.Right Then
                        ' In full screen every item is hidden except Open in SolidWorks, with its
                        ' single-item text and icon restored.
                        If frmNV.IsFullScreen Then
                            For Each item As ToolStripItem In frmNV.cmsViewerPanel.Items
                                item.Visible = False
                            Next
                            frmNV.cmdOpenInSolidWorks.Text = "Open in SolidWorks"
                            frmNV.cmdOpenInSolidWorks.Image = My.Resources.FolderSolidWorks_48
                            frmNV.cmdOpenInSolidWorks.Visible = True
                            frmNV.cmsViewerPanel.Show(Cursor.Position)
                            Exit Sub
                        End If
                        If My.Computer.FileSystem.FileExists(Path) Then
                            ' All items are shown first, and then the ones that do not fit the
                            ' current page are hidden.
                            For Each item As ToolStripItem In frmNV.cmsViewerPanel.Items
                                item.Visible = True
                            Next
                            ' On the home page the item is already there, so Add is hidden; on
                            ' other pages Remove is hidden.
                            If HomePageActive Then
                                frmNV.cmdAddItemToHomePage.Visible = False
                            Else
                                frmNV.cmdRemoveItemFromHomePage.Visible = False
                            End If
                            frmNV.cmdReplaceDirectory.Visible = False
                            Dim lstCheckedViewerPanel As New List(Of UserControlViewerPanel)(frmNV.GetCheckedViewerPanel)
                            ' With no checked tiles the menu words act on this one item; with any
                            ' checked tile the texts and icons switch to the selected-items set.
                            If lstCheckedViewerPanel.Count = 0 Then
                                frmNV.cmdOpenInSolidWorks.Text = "Open in SolidWorks"
                                frmNV.cmdOpenInSolidWorks.Image = My.Resources.FolderSolidWorks_48
                                frmNV.cmdAddToBatchList.Text = "Add to batch list"
                                frmNV.cmdAddToBatchList.Image = My.Resources.Batch_32
                                frmNV.cmdAddToBatchList_ItemOnly.Text = "Item only"
                                frmNV.cmdAddToBatchList_WithReferences.Text = "Item with references"
                                frmNV.cmdAddToBatchList_ItemDirectory.Text = "Item directory"
                                frmNV.cmdAddItemToHomePage.Text = "Add item to startpage"
                                frmNV.cmdAddItemToHomePage.Image = My.Resources.Plus_32
                                frmNV.cmdRemoveItemFromHomePage.Text = "Remove Item from Startpage"
                                frmNV.cmdRemoveItemFromHomePage.Image = My.Resources.Delete_32
                                frmNV.cmdDeleteFileFromDirectory.Text = "Delete file from directory"
                                frmNV.cmdDeleteFileFromDirectory.Image = My.Resources.Delete_32
                            Else
                                frmNV.cmdOpenInSolidWorks.Text = "Open selected item(s) in SolidWorks"
                                frmNV.cmdOpenInSolidWorks.Image = My.Resources.FolderSolidWorks_48_Selected
                                frmNV.cmdAddToBatchList.Text = "Add Selected item(s) to batch list"
                                frmNV.cmdAddToBatchList.Image = My.Resources.Batch_32_Selected
                                frmNV.cmdAddToBatchList_ItemOnly.Text = "Selected item(s) only"
                                frmNV.cmdAddToBatchList_WithReferences.Text = "Selected item(s) with references"
                                frmNV.cmdAddToBatchList_ItemDirectory.Text = "Selected item directory(s)"
                                frmNV.cmdAddItemToHomePage.Text = "Add selected item(s) to startpage"
                                frmNV.cmdAddItemToHomePage.Image = My.Resources.Plus_32_Selected
                                frmNV.cmdRemoveItemFromHomePage.Text = "Remove selected item(s) from startpage"
                                frmNV.cmdRemoveItemFromHomePage.Image = My.Resources.Delete_32_Selected
                                frmNV.cmdDeleteFileFromDirectory.Text = "Delete selected file(s) from directory"
                                frmNV.cmdDeleteFileFromDirectory.Image = My.Resources.Delete_32_Selected
                            End If

                            ' ViewerPanelLastClicked is this tile, set in MouseDown. Resolved,
                            ' Lightweight and Large Design Review are offered only when its
                            ' extension is .SLDASM.
                            If Not frmNV.ViewerPanelLastClicked Is Nothing Then
                                Select Case frmNV.ViewerPanelLastClicked.Extension.ToUpper = ".SLDASM"
                                    Case True
                                        frmNV.cmdOpenInSolidWorksResolved.Visible = True
                                        frmNV.cmdOpenInSolidWorksLightweight.Visible = True
                                        frmNV.cmdOpenInSolidWorksLargeDesignReview.Visible = True
                                    Case False
                                        frmNV.cmdOpenInSolidWorksResolved.Visible = False
                                        frmNV.cmdOpenInSolidWorksLightweight.Visible = False
                                        frmNV.cmdOpenInSolidWorksLargeDesignReview.Visible = False
                                End Select
                            End If
                        Else
                            ' Missing file: everything is hidden. On the home page only Remove is
                            ' offered, and Replace directory is added when the folder itself is
                            ' gone too.
                            For Each item As ToolStripItem In frmNV.cmsViewerPanel.Items
                                item.Visible = False
                            Next
                            If HomePageActive Then
                                frmNV.cmdRemoveItemFromHomePage.Visible = True
                                If Not My.Computer.FileSystem.DirectoryExists(DirectoryName) Then
                                    frmNV.cmdReplaceDirectory.Visible = True
                                End If
                            End If
                        End If
                        frmNV.cmsViewerPanel.Show(Cursor.Position)
                    End If
                End If

            Else
                ' Ctrl-drag release. IsDrag is cleared first so the next press starts clean even
                ' if this path fails part way.
                IsDrag = False
                frmNV.flpMain.AllowDrop = False
                Dim swu As New ClassSolidWorksUnManaged
                ' The drop counts only when ClassSolidWorksUnManaged reports the release over
                ' SolidWorks, the active document exists and is an .SLDASM, and the dragged file
                ' is a part or assembly. Each failed check shows the same message.
                If swu.IsDroppedInSolidWorks = True Then
                    Dim strActiveDoc As String = frmNV.GetSolidWorksActiveDocument
                    If My.Computer.FileSystem.FileExists(strActiveDoc) Then
                        If UCase(System.IO.Path.GetExtension(strActiveDoc)) = ".SLDASM" Then
                            Dim strAsmDirectoryName As String = System.IO.Path.GetDirectoryName(strActiveDoc)
                            Dim strAsmPath As String = frmNV.ViewerPanelLastClicked.Path
                            ' Target is the assembly's folder plus the dragged file's name; the
                            ' component added at the end is looked up by this file name.
                            Dim strNewFilePath As String = String.Concat(strAsmDirectoryName, "\", System.IO.Path.GetFileName(frmNV.ViewerPanelLastClicked.Path))
                            Dim allowOverwrite As Boolean = False
                            If UCase(System.IO.Path.GetExtension(strAsmPath)) = ".SLDPRT" Or UCase(System.IO.Path.GetExtension(strAsmPath)) = ".SLDASM" Then
                                Dim frmDropSolidWorksFile As New frmDropSolidWorksFile
                                frmDropSolidWorksFile.Location = Cursor.Position
                                frmDropSolidWorksFile.lblFileToDrop.Text = strAsmPath
                                frmDropSolidWorksFile.lblDestinationDirectory.Text = strAsmDirectoryName

                                ' The dialog lists the files to drop in lsvFiles, and only OK
                                ' continues. Cancel still reaches Dispose below.
                                If frmDropSolidWorksFile.ShowDialog = DialogResult.OK Then
                                    Dim lstFileToOverWrite As New List(Of String)
                                    ' Collects the targets that already exist in the assembly
                                    ' folder, so the user is asked once about overwriting all of
                                    ' them.
                                    For Each lvi As NV_ListviewItem In frmDropSolidWorksFile.lsvFiles.Items
                                        Dim strTargetFilePath = String.Concat(strAsmDirectoryName, "\", System.IO.Path.GetFileName(lvi.Path))
                                        If My.Computer.FileSystem.FileExists(strTargetFilePath) Then
                                            lstFileToOverWrite.Add(strTargetFilePath)
                                        End If
                                    Next
                                    If lstFileToOverWrite.Count Then
                                        Dim frmAllowOverWriteFiles As New frmAllowOverWriteFiles
                                        frmAllowOverWriteFiles.lsvFiles.Items.Clear()
                                        frmAllowOverWriteFiles.lsvFiles.BeginUpdate()
                                        For Each getPath In lstFileToOverWrite
                                            ' Each clashing path becomes a list row showing the
                                            ' base name, the folder as a subitem and a part,
                                            ' assembly or drawing icon, with -1 for no icon on any
                                            ' other extension.
                                            Dim lvi As New NV_ListviewItem With {
                                                .Path = getPath,
                                                .FileName = System.IO.Path.GetFileName(getPath),
                                                .FileNameWithoutExtension = System.IO.Path.GetFileNameWithoutExtension(getPath),
                                                .Extension = System.IO.Path.GetExtension(getPath),
                                                .DirectoryName = System.IO.Path.GetDirectoryName(getPath)
                                            }
                                            lvi.Text = lvi.FileNameWithoutExtension
                                            lvi.SubItems.Add(lvi.DirectoryName)
                                            Select Case UCase(lvi.Extension)
                                                Case ".SLDPRT"
                                                    lvi.ImageIndex = imglsvIcons.part
                                                Case ".SLDASM"
                                                    lvi.ImageIndex = imglsvIcons.assembly
                                                Case ".SLDDRW"
                                                    lvi.ImageIndex = imglsvIcons.drawing
                                                Case Else
                                                    lvi.ImageIndex = -1
                                            End Select
                                            frmAllowOverWriteFiles.lsvFiles.Items.Add(lvi)
                                        Next
                                        frmAllowOverWriteFiles.lsvFiles.EndUpdate()
                                        frmAllowOverWriteFiles.lsvFiles.ListViewItemSorter = New ListviewComparer
                                        frmAllowOverWriteFiles.lsvFiles.Sort()
                                        frmAllowOverWriteFiles.lsvFiles.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
                                        ' Only OK allows overwriting. No or any other result
                                        ' leaves allowOverwrite False, so CopyFile refuses
                                        ' existing targets.
                                        Select Case frmAllowOverWriteFiles.ShowDialog
                                            Case DialogResult.OK
                                                allowOverwrite = True
                                            Case DialogResult.No

                                        End Select
                                        frmAllowOverWriteFiles.Dispose()
                                    End If
                                    Dim errorList As New List(Of String)
                                    ' Copies every listed file, even the ones that clashed. When
                                    ' overwrite was refused, CopyFile throws on each existing
                                    ' target, so those files land in errorList rather than being
                                    ' copied.
                                    For Each lvi As NV_ListviewItem In frmDropSolidWorksFile.lsvFiles.Items
                                        Try
                                            Dim strOriginalFilePath = lvi.Path
                                            Dim strTargetFilePath = String.Concat(strAsmDirectoryName, "\", System.IO.Path.GetFileName(lvi.Path))
                                            frmNV.lblStatus.SetStatusText("Copying file:" & Space(3) & strOriginalFilePath, StatusLabel.Interval_e.Normal)
                                            My.Computer.FileSystem.CopyFile(strOriginalFilePath, strTargetFilePath, allowOverwrite)
                                        Catch ex As Exception
                                            errorList.Add(lvi.Path)
                                        End Try
                                    Next
                                    ' Failed copies are shown in one dialog, built the same way as
                                    ' the overwrite list, after the whole loop has run.
                                    If errorList.Any Then
                                        Dim frmFilesUnableToCopy As New frmFilesUnableToCopy
                                        frmFilesUnableToCopy.lsvFiles.Items.Clear()
                                        frmFilesUnableToCopy.lsvFiles.BeginUpdate()
                                        For Each errorFilePath In errorList
                                            Dim lvi As New NV_ListviewItem With {
                                                .Path = errorFilePath,
                                                .FileName = System.IO.Path.GetFileName(errorFilePath),
                                                .FileNameWithoutExtension = System.IO.Path.GetFileNameWithoutExtension(errorFilePath),
                                                .Extension = System.IO.Path.GetExtension(errorFilePath),
                                                .DirectoryName = System.IO.Path.GetDirectoryName(errorFilePath)
                                            }
                                            lvi.Text = lvi.FileNameWithoutExtension
                                            lvi.SubItems.Add(lvi.DirectoryName)
                                            Select Case UCase(lvi.Extension)
                                                Case ".SLDPRT"
                                                    lvi.ImageIndex = imglsvIcons.part
                                                Case ".SLDASM"
                                                    lvi.ImageIndex = imglsvIcons.assembly
                                                Case ".SLDDRW"
                                                    lvi.ImageIndex = imglsvIcons.drawing
                                                Case Else
                                                    lvi.ImageIndex = -1
                                            End Select
                                            frmFilesUnableToCopy.lsvFiles.Items.Add(lvi)
                                        Next
                                        frmFilesUnableToCopy.lsvFiles.EndUpdate()
                                        frmFilesUnableToCopy.lsvFiles.ListViewItemSorter = New ListviewComparer
                                        frmFilesUnableToCopy.lsvFiles.Sort()
                                        frmFilesUnableToCopy.lsvFiles.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
                                        frmFilesUnableToCopy.ShowDialog()
                                        frmFilesUnableToCopy.Dispose()
                                    End If
                                    ' Option Compare Text makes these = comparisons ignore case,
                                    ' so .sldprt and .SLDPRT both pass. Drawings and other files
                                    ' are copied but not opened.
                                    For Each LVI In frmDropSolidWorksFile.lsvFiles.Items.Cast(Of NV_ListviewItem)().Where(Function(LVI2) LVI2.Extension = ".SLDPRT" Or LVI2.Extension = ".SLDASM")
                                        ' The source path is checked, but the copy in the assembly
                                        ' folder is what gets opened, resolved and through the
                                        ' background worker.
                                        If My.Computer.FileSystem.FileExists(LVI.Path) Then
                                            Try
                                                Dim strTargetFilePath = String.Concat(strAsmDirectoryName, "\", System.IO.Path.GetFileName(LVI.Path))
                                                frmNV.OpenInSolidworksWithBackgroundWorker(New List(Of String) From {strTargetFilePath}, OpenInSolidWorks_e.Resolved, True)
                                            Catch ex As Exception
                                                frmNV.ErrorHandling(frmNV.dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
                                            End Try
                                        End If
                                    Next

                                    frmNV.lblStatus.SetStatusText("Adding the component(s)", StatusLabel.Interval_e.Error)
                                    Dim swAsm As SW.ModelDoc2 = Nothing
                                    ' IsFileOpenInSolidWorks returns the open assembly through
                                    ' swAsm. The component is inserted at the origin, with
                                    ' coordinates 0, 0, 0, by file name only.
                                    If frmNV.IsFileOpenInSolidWorks(strActiveDoc, swAsm) Then
                                        If Not swAsm Is Nothing Then
                                            Dim swA As SW.AssemblyDoc = swAsm
                                            Dim swAddComp As SW.Component2 = swA.AddComponent5(System.IO.Path.GetFileName(strNewFilePath), 0, "", False, "", 0, 0, 0)
                                        End If
                                    End If
                                End If
                                frmDropSolidWorksFile.Dispose()
                            Else
                                MsgBox("This command can only be used for dropping part and assembly files into a SolidWorks assembly file", MsgBoxStyle.Information, frmNV.MessageBoxTitle)
                            End If
                        Else
                            MsgBox("This command can only be used for dropping part and assembly files into a SolidWorks assembly file", MsgBoxStyle.Information, frmNV.MessageBoxTitle)
                        End If
                    Else
                        MsgBox("This command can only be used for dropping part and assembly files into a SolidWorks assembly file", MsgBoxStyle.Information, frmNV.MessageBoxTitle)
                    End If
                Else
                    MsgBox("This command can only be used for dropping part and assembly files into a SolidWorks assembly file", MsgBoxStyle.Information, frmNV.MessageBoxTitle)
                End If
                ' Both the finished and the rejected drop paths restore the cursor set in
                ' MouseMove and re-enable drops on the flow panel.
                Cursor = Cursors.Default
                frmNV.flpMain.AllowDrop = True
            End If
            ' Stopped and reset on every release, so the next MouseDown starts timing from zero.
            StopWatchIsDrag.Stop()
            StopWatchIsDrag.Reset()
        Catch ex As Exception
            frmNV.flpMain.AllowDrop = True
            Cursor = Cursors.Default
            frmNV.ErrorHandling(frmNV.dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub


    ''' <summary>
    ''' Only records the tile as last clicked, so the info icon's Click handler and any menu opened
    ''' afterwards act on this tile.
    ''' </summary>
    Friend Sub imgInfo_MouseDown(sender As Object, e As MouseEventArgs) Handles imgInfo.MouseDown
        Try
            frmNV.ViewerPanelLastClicked = Me
        Catch ex As Exception
            frmNV.ErrorHandling(frmNV.dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    ''' <summary>
    ''' Toggles full screen for this tile; frmNV decides the layout.
    ''' </summary>
    Private Sub imgFullScreen_Click(sender As Object, e As MouseEventArgs) Handles imgFullScreen.MouseClick
        Try
            frmNV.ViewerPanelLastClicked = Me
            If frmNV.IsFullScreen = False Then
                frmNV.FullScreen(Me)
            Else
                frmNV.ExitFullscreen()
            End If
        Catch ex As Exception
            frmNV.ErrorHandling(frmNV.dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub
    ''' <summary>
    ''' Opens the file's folder through the shell when it exists; a missing folder is ignored.
    ''' </summary>
    Private Sub lblFileName_MouseClick(sender As Object, e As MouseEventArgs) Handles lblFileName.MouseClick
        Try
            frmNV.ViewerPanelLastClicked = Me
            Dim strDir As String = System.IO.Path.GetDirectoryName(Path)
            If My.Computer.FileSystem.DirectoryExists(strDir) Then
                Process.Start(strDir)
            End If
        Catch ex As Exception
            frmNV.ErrorHandling(frmNV.dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    Private Sub lblDescription_MouseClick(sender As Object, e As MouseEventArgs) Handles lblDescription.MouseClick
        Try
            frmNV.ViewerPanelLastClicked = Me
        Catch ex As Exception
            frmNV.ErrorHandling(frmNV.dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub
    ''' <summary>
    ''' Opens the subfolder named frmNV.OverruledFolderName that sits next to this tile's file, if
    ''' it exists.
    ''' </summary>
    Private Sub imgOverruledImage_MouseClick(sender As Object, e As MouseEventArgs) Handles imgOverruledImage.MouseClick
        Try
            frmNV.ViewerPanelLastClicked = Me
            If frmNV.ViewerPanelLastClicked Is Nothing Then Exit Sub
            Dim strOverruledFolderPath As String = System.IO.Path.GetDirectoryName(frmNV.ViewerPanelLastClicked.Path) & "\" & frmNV.OverruledFolderName
            If My.Computer.FileSystem.DirectoryExists(strOverruledFolderPath) Then
                Process.Start(strOverruledFolderPath)
            End If
        Catch ex As Exception
            frmNV.ErrorHandling(frmNV.dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub
    ''' <summary>
    ''' Shows the property usage panel for this tile, but only once the database is ready; before
    ''' that the user gets a message and nothing loads.
    ''' </summary>
    Private Sub imgInfo_Click(sender As Object, e As EventArgs) Handles imgInfo.Click
        Try
            frmNV.ViewerPanelLastClicked = Me
            If DBSTATUS = DatabaseStatus_e.DB_NotReady Then
                MsgBox("Wait until the database Is succesfully updated", MsgBoxStyle.Information, frmNV.MessageBoxTitle)
                Exit Sub
            End If
            ' The tile's control Name and its xEle are passed so the panel knows which item to
            ' describe.
            frmNV.UpdatePropertyUsagePanel(Me.Name, xEle, False, String.Empty)
            frmNV.ShowToolPanel(frmNV.TabPageItemInfo)
        Catch ex As Exception
            frmNV.ErrorHandling(frmNV.dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub
    ''' <summary>
    ''' While Lock_imgMain_DragDrop is set the handler returns without setting Effect, so the drag
    ''' shows as not accepted; otherwise any drag over the image is offered as a copy.
    ''' </summary>
    Private Sub imgMain_DragEnter(sender As Object, e As DragEventArgs) Handles imgMain.DragEnter
        Try
            If Lock_imgMain_DragDrop = True Then Exit Sub

            Dim strFiles() As String = e.Data.GetData(DataFormats.FileDrop)
            e.Effect = DragDropEffects.Copy
        Catch ex As Exception
            frmNV.ErrorHandling(frmNV.dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    ''' <summary>
    ''' AllowDrop on imgMain is required for DragEnter above to be raised at all.
    ''' </summary>
    Private Sub UserControlViewerPanel_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            imgMain.AllowDrop = True
        Catch ex As Exception
            frmNV.ErrorHandling(frmNV.dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    ''' <summary>
    ''' When the viewer is in selected-items mode, each check change stops the pending result count,
    ''' clears the search filters and shows the counter reset to 0.
    ''' </summary>
    Private Sub chkViewerPanel_CheckedChanged(sender As Object, e As EventArgs) Handles chkViewerPanel.CheckedChanged
        Try
            If frmNV.optSelectedItems.Checked Then
                frmNV.TimerSearchResultCount.Stop()
                frmNV.ClearSearchFilters()
                frmNV.imgWaitSearch.Visible = False
                frmNV.lblSearchResultCounter.Visible = True
                frmNV.lblSearchResultCounter.Text = 0
            End If
        Catch ex As Exception
            frmNV.ErrorHandling(frmNV.dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the batch list with this one file and opens it in the property grid. All batch
    ''' lists are cleared first so the grid shows only this item.
    ''' </summary>
    Private Sub imgProperty_MouseClick(sender As Object, e As MouseEventArgs) Handles imgProperty.MouseClick
        Try
            frmNV.ViewerPanelLastClicked = Me
            If frmNV.ViewerPanelLastClicked Is Nothing Then Exit Sub
            If frmNV.IsFullScreen = True Then frmNV.ExitFullscreen()
            frmNV.ClearBatchLists(True, True, True)
            ' LoadBatchList takes a table with Path, QTY and ConfigName columns. One row with
            ' quantity 1 and an empty configuration name stands for the item as it is.
            Dim dtItems As New DataTable
            dtItems.Columns.Add("Path")
            dtItems.Columns.Add("QTY")
            dtItems.Columns.Add("ConfigName")
            Dim drBatchItem As DataRow = dtItems.NewRow
            drBatchItem("Path") = frmNV.ViewerPanelLastClicked.Path
            drBatchItem("QTY") = 1
            drBatchItem("ConfigName") = String.Empty
            dtItems.Rows.Add(drBatchItem)
            frmNV.LoadBatchList(dtItems, True)
            frmNV.LoadPropertyGrid()
        Catch ex As Exception
            frmNV.ErrorHandling(frmNV.dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    ''' <summary>
    ''' Adds this file to the batch list and shows the batch tab. Unlike the property and BOM
    ''' buttons, the existing lists are not cleared, so the item is appended to what is there.
    ''' </summary>
    Private Sub imgBatch_MouseClick(sender As Object, e As MouseEventArgs) Handles imgBatch.MouseClick
        Try
            frmNV.ViewerPanelLastClicked = Me
            If frmNV.ViewerPanelLastClicked Is Nothing Then Exit Sub
            If frmNV.IsFullScreen = True Then frmNV.ExitFullscreen()
            frmNV.TabControlBatch.SelectedTab = frmNV.TabPageBatchList
            frmNV.ShowToolPanel(frmNV.TabPageBatch)

            Dim dtItems As New DataTable
            dtItems.Columns.Add("Path")
            dtItems.Columns.Add("QTY")
            dtItems.Columns.Add("ConfigName")
            Dim drBatchItem As DataRow = dtItems.NewRow
            drBatchItem("Path") = frmNV.ViewerPanelLastClicked.Path
            drBatchItem("QTY") = 1
            drBatchItem("ConfigName") = String.Empty
            dtItems.Rows.Add(drBatchItem)
            frmNV.LoadBatchList(dtItems, True)
        Catch ex As Exception
            frmNV.ErrorHandling(frmNV.dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    ''' <summary>
    ''' Opens this file in SolidWorks. It first tries to attach to a running instance for the
    ''' version the current page asks for, then starts a new one, then hands the open to frmNV's
    ''' background worker.
    ''' </summary>
    Private Sub imgOpenInSolidWorks_MouseClick(sender As Object, e As MouseEventArgs) Handles imgOpenInSolidWorks.MouseClick
        Try
            frmNV.ViewerPanelLastClicked = Me
            If frmNV.ViewerPanelLastClicked Is Nothing Then Exit Sub
            If frmNV.IsFullScreen = True Then frmNV.ExitFullscreen()

            Dim lstPath As New List(Of String) From {frmNV.ViewerPanelLastClicked.Path}
            Dim OpenMode = OpenMode_e.Default
            Dim swConnection As NetSldWorks.SwConnection = New NetSldWorks.SwConnection
            Dim swappFromPublicFunction As SW.SldWorks = Nothing
            Dim result As NetSldWorks.SwConnection.Result_SldWorksObject_e
            Dim swException As Exception = Nothing
            ' Connection errors come back through swException rather than as a thrown exception,
            ' so they are logged here and the code goes on to try starting a new instance.
            swappFromPublicFunction = swConnection.GetSldWorksObject1(frmNV.lstSldWorksInNV, frmNV.GetSolidWorksVersionFromCurrentPage, True, False, True, result, swException)

            If Not swException Is Nothing Then
                frmNV.ErrorHandling(frmNV.dtError, swException.TargetSite.Name, swException, String.Empty, "ID01")
            End If

            If swappFromPublicFunction Is Nothing Then
                swappFromPublicFunction = swConnection.CreateSldWorksObject1(frmNV.lstSldWorksInNV, 90, frmNV.GetSolidWorksVersionFromCurrentPage, True, False, False, result, swException)
                frmNV.lblStatus.SetStatusText("Staring new instance of Solidworks...", StatusLabel.Interval_e.Progress)
                frmNV.lblStatus.Refresh()
            End If
            ' On success the shared instance list is rebuilt to hold only the main and batch
            ' instances, with the new connection becoming swAppMain.
            If Not swappFromPublicFunction Is Nothing Then
                frmNV.lstSldWorksInNV.Clear()
                frmNV.swAppMain = swappFromPublicFunction
                If Not frmNV.swAppMain Is Nothing Then frmNV.lstSldWorksInNV.Add(frmNV.swAppMain)
                If Not frmNV.swAppBatch Is Nothing Then frmNV.lstSldWorksInNV.Add(frmNV.swAppBatch)
                frmNV.lblStatus.SetStatusText("Opening document(s)", StatusLabel.Interval_e.Progress)

                ' The worker reads its arguments by key; the case-insensitive comparer makes a
                ' lookup such as "lstpath" find "lstPath".
                Dim htArguments As New Hashtable(StringComparer.OrdinalIgnoreCase)
                htArguments.Add("dtError", frmNV.dtError) 'The error datatable for storing and displaying the error
                htArguments.Add("lstPath", lstPath)
                htArguments.Add("swApp", swappFromPublicFunction)
                htArguments.Add("OpenMode", OpenMode)
                htArguments.Add("OpenSilent", False)
                frmNV.BackgroundWorkerOpenInSW.RunWorkerAsync(htArguments)
            Else
                frmNV.lblStatus.SetStatusText("QuaroRia could not connect to SolidWorks", StatusLabel.Interval_e.Error)
                Exit Sub
            End If


        Catch ex As Exception
            frmNV.ErrorHandling(frmNV.dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    ''' <summary>
    ''' The timer is left running, so the side tools hide on the first tick that finds the pointer
    ''' outside pnlLeftTools and come back on the next MouseMove or MouseEnter.
    ''' </summary>
    Private Sub TimerHideTools_Tick(sender As Object, e As EventArgs) Handles TimerHideTools.Tick
        Try
            If Not pnlLeftTools.ClientRectangle.Contains(pnlLeftTools.PointToClient(MousePosition)) Then
                tlpLeftTools.Visible = False
            End If
        Catch ex As Exception
            frmNV.ErrorHandling(frmNV.dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    Friend Sub pnlLeftTools_MouseEnter(sender As Object, e As EventArgs) Handles pnlLeftTools.MouseEnter
        Try
            tlpLeftTools.Visible = True
            TimerHideTools.Start()
        Catch ex As Exception
            frmNV.ErrorHandling(frmNV.dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    ''' <summary>
    ''' Same one-row batch load as the property button, after clearing all batch lists, but the
    ''' result is shown in the BOM grid.
    ''' </summary>
    Private Sub imgBom_MouseClick(sender As Object, e As MouseEventArgs) Handles imgBom.MouseClick
        Try
            frmNV.ViewerPanelLastClicked = Me
            If frmNV.ViewerPanelLastClicked Is Nothing Then Exit Sub
            If frmNV.IsFullScreen = True Then frmNV.ExitFullscreen()

            frmNV.ClearBatchLists(True, True, True)
            Dim dtItems As New DataTable
            dtItems.Columns.Add("Path")
            dtItems.Columns.Add("QTY")
            dtItems.Columns.Add("ConfigName")
            Dim drBatchItem As DataRow = dtItems.NewRow
            drBatchItem("Path") = frmNV.ViewerPanelLastClicked.Path
            drBatchItem("QTY") = 1
            drBatchItem("ConfigName") = String.Empty
            dtItems.Rows.Add(drBatchItem)
            frmNV.LoadBatchList(dtItems, True)
            frmNV.LoadBomGrid()
        Catch ex As Exception
            frmNV.ErrorHandling(frmNV.dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    ''' <summary>
    ''' Offered when the file's folder is not part of the home page. Yes adds the folder and
    ''' rebuilds the page, No opens the folder in Explorer, and Cancel closes the dialog. The file
    ''' must still exist.
    ''' </summary>
    Private Sub imgScopeWarning_Click(sender As Object, e As EventArgs) Handles imgScopeWarning.Click
        Try
            frmNV.ViewerPanelLastClicked = Me
            If frmNV.ViewerPanelLastClicked Is Nothing Then Exit Sub
            Dim strActiveFilePath As String = frmNV.ViewerPanelLastClicked.Path
            If My.Computer.FileSystem.FileExists(strActiveFilePath) = False Then
                frmNV.lblStatus.SetStatusText("The active document is not found", StatusLabel.Interval_e.Error)
                Exit Sub
            End If

            Dim adddirectoryfrm As New frmDirectoryNotAdded
            Dim choice = adddirectoryfrm.ShowDialog
            Select Case choice
                Case DialogResult.Yes
                    Try
                        Dim allowAddDirectory As Boolean = Nothing
                        Dim strDirectoryPath = System.IO.Path.GetDirectoryName(strActiveFilePath)
                        ' AddDirectoryToHomePage reports through allowAddDirectory whether the
                        ' folder was accepted; if not, the page is left as it is.
                        frmNV.AddDirectoryToHomePage(New List(Of String) From {strDirectoryPath}, allowAddDirectory)
                        If allowAddDirectory = False Then Exit Sub

                        ' The active page is reloaded and its tiles recreated so they pick up the
                        ' new home-page scope.
                        frmNV.LoadActivePage(False, Nothing, False)
                        frmNV.ReCreateViewerPanelOnCurrentPage()
                    Catch ex As Exception
                        frmNV.ErrorHandling(frmNV.dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
                    End Try
                Case DialogResult.No
                    Try
                        Dim strDirectoryName As String = System.IO.Path.GetDirectoryName(strActiveFilePath)
                        If My.Computer.FileSystem.DirectoryExists(strDirectoryName) Then
                            Process.Start(strDirectoryName)
                        End If
                    Catch ex As Exception
                        ' The distinct codes ID01, ID02 and ID03 tell which of the three catch
                        ' blocks logged the error.
                        frmNV.ErrorHandling(frmNV.dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID02")
                    End Try
                Case DialogResult.Cancel
                    adddirectoryfrm.Close()
            End Select
        Catch ex As Exception
            frmNV.ErrorHandling(frmNV.dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID03")
        End Try
    End Sub
End Class
