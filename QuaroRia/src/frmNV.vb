''' <summary>
''' The main window: one UserControlViewerPanel per file of the active stack item in flpMain, the
''' tool panel beside it and the start page read from PathSettingsFile.
''' </summary>
Public Class frmNV

    ''' <summary>
    ''' UpdateViewer turns a HierarchyNew item into Hierarchy as it places the item on SearchStack,
    ''' and gives it the next ID.
    ''' </summary>
    Public Enum StackType_e
        HomePage
        Hierarchy
        HierarchyNew
    End Enum

    Public Enum DatabaseStatus_e
        DB_NotReady
        DB_Ready
    End Enum

    ''' <summary>
    ''' In the worker, Default leaves the open options at 0, and each other member selects its own
    ''' option flags for OpenDoc6.
    ''' </summary>
    Public Enum OpenInSolidWorks_e
        [Default]
        Resolved
        Lightweight
        LargeDesignReview
    End Enum

    ''' <summary>
    ''' Item is used when the shown stack item has an empty Path, as the start page does. Reference
    ''' is used when the page carries a parent path.
    ''' </summary>
    Public Enum ViewerPanelXeleType_e
        Item
        Reference
    End Enum

    ''' <summary>
    ''' These are used directly as ImageIndex values, so the list views' image list must hold the
    ''' part, assembly and drawing images at indexes 0, 1 and 2.
    ''' </summary>
    Public Enum imglsvIcons
        part = 0
        assembly = 1
        drawing = 2
    End Enum

    ''' <summary>
    ''' Each entry is a Hashtable keyed Path, Name, Items, ScrollPosition, ID and Type. An entry's
    ''' ID equals the number of entries below it, and btnBack_Click relies on that to find the
    ''' previous page.
    ''' </summary>
    Public Shared SearchStack As New Stack(Of Hashtable)
    ''' <summary>
    ''' This is the page now shown. UpdateViewer saves its scroll offset before switching, and the
    ''' trimming loop there pops entries until it meets this exact object.
    ''' </summary>
    Public Shared htActiveStackItem As Hashtable
    ''' <summary>
    ''' Set from the shown page's Type in UpdateViewer. Deleting files reloads the start page only
    ''' while this is True.
    ''' </summary>
    Public Shared HomePageActive As Boolean = False
    Public Shared DBSTATUS As DatabaseStatus_e = DatabaseStatus_e.DB_Ready
    Public Shared Lock_imgMain_DragDrop As Boolean = False

    Public Const MessageBoxTitle As String = "QuaroRia"
    Public Const OverruledFolderName As String = "OverruledImages"
    ''' <summary>
    ''' If the file is missing, ReadSettings falls back to an empty PAGE element. SaveSettings
    ''' creates the folder before writing.
    ''' </summary>
    Public PathSettingsFile As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\QuaroRia\StartPage.xml"
    ''' <summary>
    ''' ErrorHandling writes every exception it receives here as a row. The columns are added on
    ''' demand, so logging works even before Load has run.
    ''' </summary>
    Public dtError As New DataTable("Errors")
    ''' <summary>
    ''' Rebuilt on the first connection, with swAppMain first and then swAppBatch, and handed to the
    ''' SwConnection calls.
    ''' </summary>
    Public lstSldWorksInNV As New List(Of Object)
    Public swAppMain As SW.SldWorks
    Public swAppBatch As SW.SldWorks
    ''' <summary>
    ''' GetCommandPaths uses this panel as the target when no panel is checked.
    ''' cmdReplaceDirectory_Click rewrites this panel's directory.
    ''' </summary>
    Public ViewerPanelLastClicked As UserControlViewerPanel
    Public IsFullScreen As Boolean = False

    Private xSettings As XElement
    Private NetSW As New NetSldWorks.NetSW
    Private FullScreenPanel As UserControlViewerPanel
    ''' <summary>
    ''' The size the panel had before FullScreen enlarged it; ExitFullscreen restores it.
    ''' </summary>
    Private FullScreenPanelSize As Size
    Private ClearingSearch As Boolean = False
    ''' <summary>
    ''' WPF is not everywhere (Mono has none), so the batch trees are typed Object
    ''' and only the Batch* helpers below touch their types.
    ''' </summary>
    Private trvBatchModel As Object
    Private trvBatchFlat As Object

    Private Sub frmNV_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The error columns are created before anything can log. The start page is then read
            ' from disk and its panels are built.
            CreateErrorTableColumns(dtError)
            LoadActivePage(True, Nothing, True)
            lblStatus.ClearStatusText()
        Catch ex As Exception
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    Private Sub CreateErrorTableColumns(dt As DataTable)
        ' The column-count guard makes repeated calls add nothing. ErrorHandling adds rows by
        ' position, so the column order Time, Method, ID, Message, Info must match that call.
        If dt.Columns.Count = 0 Then
            dt.Columns.Add("Time", GetType(Date))
            dt.Columns.Add("Method")
            dt.Columns.Add("ID")
            dt.Columns.Add("Message")
            dt.Columns.Add("Info")
        End If
    End Sub

    Public Sub ErrorHandling(dt As DataTable, MethodName As String, ex As Exception, Info As String, ID As String)
        ' An exception raised while logging is swallowed, so a caller's Catch block never throws
        ' from here.
        Try
            CreateErrorTableColumns(dt)
            dt.Rows.Add(Now, MethodName, ID, ex.Message, Info)
            lblStatus.SetStatusText(ex.Message, StatusLabel.Interval_e.Error)
        Catch
        End Try
    End Sub

#Region "Start page and viewer"

    ''' <summary>
    ''' Clears the stack down to the start page alone with ID 0, so every page opened before is
    ''' dropped. With ReadSettingsFile False, in-memory edits are kept, but xSettings is still read
    ''' from disk if it is Nothing.
    ''' </summary>
    Public Sub LoadActivePage(CreateViewerPanels As Boolean, lstCheckedPath As List(Of String), ReadSettingsFile As Boolean)
        Try
            If ReadSettingsFile OrElse xSettings Is Nothing Then ReadSettings()
            Dim htHomePage As New Hashtable
            ' The empty Path is what makes UpdateViewer mark this page's panels as Item rather
            ' than Reference.
            htHomePage.Add("Path", String.Empty)
            htHomePage.Add("Name", xSettings.@N)
            htHomePage.Add("Items", GetHomePageItems())
            htHomePage.Add("ScrollPosition", 0)
            htHomePage.Add("ID", 0)
            htHomePage.Add("Type", StackType_e.HomePage)
            SearchStack.Clear()
            SearchStack.Push(htHomePage)
            htActiveStackItem = htHomePage
            ' Callers that pass False rebuild the panels afterwards through
            ' ReCreateViewerPanelOnCurrentPage, which then shows this start page and keeps the
            ' checked paths.
            If CreateViewerPanels Then UpdateViewer(htHomePage, True, lstCheckedPath)
        Catch ex As Exception
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    Private Sub ReadSettings()
        ' The default V of -1 matches what GetSolidWorksVersionFromCurrentPage returns when no
        ' version is set. If Parse throws, the exception goes to the caller and xSettings keeps
        ' this default.
        xSettings = <PAGE N="Start page" V="-1"></PAGE>
        If File.Exists(PathSettingsFile) Then xSettings = XElement.Parse(File.ReadAllText(PathSettingsFile))
    End Sub

    Private Sub SaveSettings()
        ' CreateDirectory does nothing when the folder already exists, so only the first save
        ' creates it.
        Directory.CreateDirectory(Path.GetDirectoryName(PathSettingsFile))
        File.WriteAllText(PathSettingsFile, xSettings.ToString)
    End Sub

    ''' <summary>
    ''' Full path with "\" separators and no trailing one, for comparing paths written either way.
    ''' </summary>
    Private Function NormalizePath(strPath As String) As String
        Try
            ' "C:/Parts/" becomes "C:\Parts". Relative paths resolve against the process's current
            ' directory. A path that GetFullPath rejects is returned unchanged, so the comparison
            ' falls back to the plain text.
            Return Path.GetFullPath(strPath).Replace("/"c, "\"c).TrimEnd("\"c)
        Catch ex As Exception
            Return strPath
        End Try
    End Function

    Private Function IsSamePath(strPath1 As String, strPath2 As String) As Boolean
        ' Case is ignored, so "C:\A\b.sldprt" and "c:/a/B.SLDPRT" count as the same path.
        Return String.Equals(NormalizePath(strPath1), NormalizePath(strPath2), StringComparison.OrdinalIgnoreCase)
    End Function

    Private Function GetSolidWorksFiles(strDirectory As String) As List(Of String)
        Dim lstFiles As New List(Of String)
        ' Only the top level of the folder is read, and files are ordered by file name alone. Each
        ' result is rebuilt from the folder as given plus the name, so a folder written with '/'
        ' still gives a single '\' before the name.
        For Each strFile In Directory.GetFiles(strDirectory).OrderBy(Function(f) Path.GetFileName(f))
            Select Case UCase(Path.GetExtension(strFile))
                Case ".SLDPRT", ".SLDASM", ".SLDDRW"
                    lstFiles.Add(strDirectory.TrimEnd("\"c, "/"c) & "\" & Path.GetFileName(strFile))
            End Select
        Next
        Return lstFiles
    End Function

    Private Function GetHomePageItems() As List(Of String)
        Dim lstItems As New List(Of String)
        Dim lstAll As New List(Of String)(xSettings.<I>.Select(Function(x) x.@P))
        For Each xD In xSettings.<D>
            If Directory.Exists(xD.@P) Then lstAll.AddRange(GetSolidWorksFiles(xD.@P))
        Next
        For Each strPath In lstAll
            If Not lstItems.Any(Function(s) IsSamePath(s, strPath)) Then lstItems.Add(strPath)
        Next
        Return lstItems
    End Function

    Public Function GetSolidWorksVersionFromCurrentPage() As Integer
        Dim intVersion As Integer
        ' A missing or non-numeric V gives -1.
        If xSettings IsNot Nothing AndAlso Integer.TryParse(xSettings.@V, intVersion) Then Return intVersion
        Return -1
    End Function

    ''' <summary>
    ''' References of an assembly's configuration (else its active one), or a drawing's RS list.
    ''' </summary>
    Private Function GetReferenceElements(xItem As XElement, ConfigName As String) As List(Of XElement)
        ' UCase makes the extension test ignore case. The drawing branch ignores ConfigName. An
        ' assembly with no matching configuration, a part, or any other extension gets an empty
        ' list, never Nothing.
        Select Case UCase(xItem.@E)
            Case ".SLDASM"
                Dim xConfig As XElement = xItem.<CS>.<C>.Where(Function(c) c.@N = ConfigName).FirstOrDefault
                If xConfig Is Nothing Then xConfig = xItem.<CS>.<C>.Where(Function(c) c.@A = "1").FirstOrDefault
                If xConfig IsNot Nothing Then Return xConfig.<RS>.<R>.ToList
            Case ".SLDDRW"
                Return xItem.<RS>.<R>.ToList
        End Select
        Return New List(Of XElement)
    End Function

    Private Function GetDescription(xItem As XElement, ConfigName As String) As String
        ' A DESCRIPTION under the named configuration wins. If that configuration or its property
        ' is missing, the CP set is tried, and if neither has one the result is empty. The name
        ' match ignores case, so "Description" also matches.
        Dim xProperty As XElement = xItem.<CS>.<C>.Where(Function(c) c.@N = ConfigName).<PS>.<P>.Where(Function(p) UCase(p.@N) = "DESCRIPTION").FirstOrDefault
        If xProperty Is Nothing Then xProperty = xItem.<CP>.<PS>.<P>.Where(Function(p) UCase(p.@N) = "DESCRIPTION").FirstOrDefault
        If xProperty Is Nothing Then Return String.Empty
        Return xProperty.@V
    End Function

    ''' <summary>
    ''' Used for loading the start page, for Back and for rebuilding a page. It saves the outgoing
    ''' scroll offset, puts a new page on the stack, fetches XML for the page's Items from NetSW and
    ''' builds one panel per element.
    ''' </summary>
    Public Sub UpdateViewer(htStackItem As Hashtable, ScrollToTop As Boolean, lstCheckedPath As List(Of String))
        Try
            ' AutoScrollPosition reads back as a negative value, so it is negated to store a
            ' positive offset that can be assigned again later.
            If htActiveStackItem IsNot Nothing Then htActiveStackItem("ScrollPosition") = -flpMain.AutoScrollPosition.Y
            If htStackItem("Type") = StackType_e.HierarchyNew Then
                ' A page opened from an earlier page replaces the pages opened after that one, so
                ' that the IDs stay the stack positions that Back counts down.
                SearchStack.Pop()
                ' The first Pop expects the caller to have pushed the new item already. Example:
                ' stack Home 0, A 1, B 2, and C pushed while A is shown. C and B are popped, C
                ' gets ID 2 and is pushed again, so Back from C finds A by ID 1.
                Do While SearchStack.Peek IsNot htActiveStackItem
                    SearchStack.Pop()
                Loop
                htStackItem("ID") = SearchStack.Count
                htStackItem("Type") = StackType_e.Hierarchy
                SearchStack.Push(htStackItem)
            End If
            htActiveStackItem = htStackItem
            HomePageActive = (htStackItem("Type") = StackType_e.HomePage)
            ' Full-screen state is dropped without restoring the panel size, because the old
            ' panels are discarded anyway.
            IsFullScreen = False
            FullScreenPanel = Nothing

            DBSTATUS = DatabaseStatus_e.DB_NotReady
            ' The Items are copied into a new List, so NetSW never receives the stack item's own
            ' list object.
            Dim xItems As List(Of XElement) = NetSW.Get_xItems(New List(Of String)(CType(htStackItem("Items"), IEnumerable(Of String))), False)
            DBSTATUS = DatabaseStatus_e.DB_Ready
            ' A null result from NetSW counts as no items, so the page shows empty instead of
            ' failing.
            If xItems Is Nothing Then xItems = New List(Of XElement)

            Dim strParentPath As String = htStackItem("Path")
            ' The old panels are disposed after the current event, which may come from one of them.
            Dim lstOldPanels As List(Of Control) = flpMain.Controls.Cast(Of Control).ToList
            flpMain.SuspendLayout()
            flpMain.Controls.Clear()
            ' BeginInvoke needs a window handle. Before the handle exists, the old panels are
            ' dropped without being disposed.
            If IsHandleCreated Then BeginInvoke(New Action(Sub() lstOldPanels.ForEach(Sub(c) c.Dispose())))

            ' One warning image is fetched and shared by all three warning boxes of every panel.
            Dim imgWarningImage As Image = My.Resources.Warning_128
            For Each xItem In xItems
                Dim vp As New UserControlViewerPanel
                ' Name holds the full path as well, so a panel can be found by key through
                ' flpMain.Controls.
                Dim strPath As String = xItem.@L & "\" & xItem.@F & xItem.@E
                ' The configuration with A "1" supplies ConfigName, which then drives the
                ' description, the reference count and the thumbnail. If there is no such
                ' configuration, the name is empty.
                Dim xActiveConfig As XElement = xItem.<CS>.<C>.Where(Function(c) c.@A = "1").FirstOrDefault
                vp.Name = strPath
                vp.Path = strPath
                vp.FileName = xItem.@F & xItem.@E
                vp.FileNameWithoutExtension = xItem.@F
                vp.Extension = xItem.@E
                vp.DirectoryName = xItem.@L
                vp.ConfigName = If(xActiveConfig Is Nothing, String.Empty, xActiveConfig.@N)
                ' Checked on disk now, whatever NetSW returned. It drives the missing-file
                ' warning.
                vp.FileFound = File.Exists(strPath)
                vp.xEle = xItem
                vp.PathParent = strParentPath
                vp.ViewerPanelXeleType = If(String.IsNullOrEmpty(strParentPath), ViewerPanelXeleType_e.Item, ViewerPanelXeleType_e.Reference)
                vp.lblFileName.Text = vp.FileName
                vp.lblDescription.Text = GetDescription(xItem, vp.ConfigName)
                ' Counts every reference element of that configuration, found or not.
                ' GetReferencesViewerPanel keeps only those with RF "1".
                vp.lblRefCount.Text = GetReferenceElements(xItem, vp.ConfigName).Count

                ' Image.FromFile ignores MONO_IOMAP, so the overruled image is read as bytes.
                Dim strOverruledImagePath As String = xItem.@L & "\" & OverruledFolderName & "\" & xItem.@F & ".png"
                ' For L "C:\Parts" and F "Bolt" the file checked is
                ' C:\Parts\OverruledImages\Bolt.png. The extension is not part of the name, so
                ' Bolt.SLDPRT and Bolt.SLDDRW share one image.
                If File.Exists(strOverruledImagePath) Then
                    vp.imgMain.Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(strOverruledImagePath)))
                    vp.imgOverruledImage.Visible = True
                Else
                    vp.imgMain.Image = NetSW.GetSolidWorksImage(strPath, vp.ConfigName)
                End If

                ' Paths that were checked before the rebuild are checked again, compared ignoring
                ' case, so rebuilding a page keeps the user's selection.
                vp.chkViewerPanel.Checked = lstCheckedPath IsNot Nothing AndAlso lstCheckedPath.Contains(strPath, StringComparer.OrdinalIgnoreCase)
                vp.imgWarning.Image = imgWarningImage
                vp.imgWarning.Visible = Not vp.FileFound
                vp.imgMissingRef.Image = imgWarningImage
                ' Looks at every R descendant of the item, in all configurations, not only the
                ' active one.
                vp.imgMissingRef.Visible = xItem.Descendants("R").Any(Function(r) r.@RF = "0")
                vp.imgScopeWarning.Image = imgWarningImage
                ' The warning shows unless the item's own folder exactly equals a D folder. A file
                ' in a subfolder of a D folder still warns, because IsSamePath compares whole
                ' paths.
                vp.imgScopeWarning.Visible = Not xSettings.<D>.Any(Function(d) IsSamePath(d.@P, xItem.@L))
                flpMain.Controls.Add(vp)
            Next
            flpMain.ResumeLayout(True)

            ' Back and in-place rebuilds pass False, so the page returns to the offset saved when
            ' it was left. LoadActivePage passes True, so the start page opens at the top.
            If ScrollToTop Then
                flpMain.AutoScrollPosition = New Point(0, 0)
            Else
                flpMain.AutoScrollPosition = New Point(0, htStackItem("ScrollPosition"))
            End If
        Catch ex As Exception
            ' Reset here because an exception thrown inside Get_xItems skips the line that sets
            ' DBSTATUS back to Ready.
            DBSTATUS = DatabaseStatus_e.DB_Ready
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the same stack item in place, without resetting the scroll, and carries the checked
    ''' panels over by path.
    ''' </summary>
    Public Sub ReCreateViewerPanelOnCurrentPage()
        Try
            UpdateViewer(htActiveStackItem, False, GetCheckedViewerPanel_Path())
        Catch ex As Exception
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    Friend Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        Try
            If htActiveStackItem Is Nothing Then Exit Sub
            ' Looks for the entry whose ID is one less than the shown page's ID. The start page
            ' has ID 0, so Back there finds nothing and does nothing. The stack is not popped, so
            ' later pages stay until a new page replaces them.
            Dim htPrevious As Hashtable = SearchStack.Where(Function(ht) ht("ID") = htActiveStackItem("ID") - 1).FirstOrDefault
            If htPrevious IsNot Nothing Then UpdateViewer(htPrevious, False, Nothing)
        Catch ex As Exception
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    ''' <summary>
    ''' Only references with RF "1" are returned, each path once ignoring case, in reference-list
    ''' order. On an error, the paths collected so far are returned.
    ''' </summary>
    Public Function GetReferencesViewerPanel(vp As UserControlViewerPanel) As List(Of String)
        Dim lstReferences As New List(Of String)
        Try
            For Each xR In GetReferenceElements(vp.xEle, vp.ConfigName).Where(Function(r) r.@RF = "1")
                Dim strPath As String = xR.@L & "\" & xR.@F & xR.@E
                If Not lstReferences.Contains(strPath, StringComparer.OrdinalIgnoreCase) Then lstReferences.Add(strPath)
            Next
        Catch ex As Exception
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
        Return lstReferences
    End Function

    Public Function GetCheckedViewerPanel() As List(Of UserControlViewerPanel)
        ' Only Checked is tested, so a panel hidden by the search filter still counts if its box
        ' is checked.
        Return flpMain.Controls.OfType(Of UserControlViewerPanel).Where(Function(vp) vp.chkViewerPanel.Checked).ToList
    End Function

    Public Function GetCheckedViewerPanel_Path() As List(Of String)
        Return GetCheckedViewerPanel().Select(Function(vp) vp.Path).ToList
    End Function

    ''' <summary>
    ''' If another panel is already full screen, it is restored first. Example: a client area of
    ''' 1000×700 and margins of 3 on every side give the panel a size of 994×694.
    ''' </summary>
    Public Sub FullScreen(vp As UserControlViewerPanel)
        Try
            If IsFullScreen Then ExitFullscreen()
            FullScreenPanel = vp
            FullScreenPanelSize = vp.Size
            For Each p In flpMain.Controls.OfType(Of UserControlViewerPanel)()
                p.Visible = p Is vp
            Next
            flpMain.AutoScrollPosition = New Point(0, 0)
            vp.Size = New Size(flpMain.ClientSize.Width - vp.Margin.Horizontal, flpMain.ClientSize.Height - vp.Margin.Vertical)
            IsFullScreen = True
        Catch ex As Exception
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    Public Sub ExitFullscreen()
        Try
            IsFullScreen = False
            If FullScreenPanel IsNot Nothing Then FullScreenPanel.Size = FullScreenPanelSize
            ' Visibility is restored through the search filter, not by showing every panel, so an
            ' active search still hides the panels that do not match.
            ApplySearchFilter()
            ' Scrolled into view before the reference is cleared, so leaving full screen lands on
            ' the same panel.
            If FullScreenPanel IsNot Nothing Then flpMain.ScrollControlIntoView(FullScreenPanel)
            FullScreenPanel = Nothing
        Catch ex As Exception
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    Public Sub ShowToolPanel(tp As TabPage)
        Try
            If scMain.Panel2Collapsed Then
                scMain.Panel2Collapsed = False
                ' The tool panel gets about 420 pixels: a form 1200 wide puts the splitter at 780,
                ' unless Panel1MinSize is larger.
                scMain.SplitterDistance = Math.Max(scMain.Panel1MinSize, scMain.Width - 420)
            End If
            TabControlTools.SelectedTab = tp
        Catch ex As Exception
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    ''' <summary>
    ''' Properties from CP come first, paired with a null configuration, then each configuration's
    ''' properties, paired with its N. A null configuration marks the row as Custom. With
    ''' ActiveConfigurationOnly, only configurations with A "1" are read. An empty PropertyName
    ''' shows every property; otherwise only exact, case-sensitive name matches are shown.
    ''' </summary>
    Public Sub UpdatePropertyUsagePanel(ItemName As String, xItem As XElement, ActiveConfigurationOnly As Boolean, PropertyName As String)
        Try
            TabPageItemInfo.Text = "Item info: " & Path.GetFileName(ItemName)
            lsvItemInfo.BeginUpdate()
            lsvItemInfo.Items.Clear()
            Dim lstProperties As New List(Of Tuple(Of XElement, String))(xItem.<CP>.<PS>.<P>.Select(Function(p) Tuple.Create(p, CStr(Nothing))))
            For Each xConfig In xItem.<CS>.<C>
                If ActiveConfigurationOnly AndAlso xConfig.@A <> "1" Then Continue For
                lstProperties.AddRange(xConfig.<PS>.<P>.Select(Function(p) Tuple.Create(p, xConfig.@N)))
            Next
            For Each tplProperty In lstProperties
                Dim xProperty As XElement = tplProperty.Item1
                If PropertyName <> String.Empty AndAlso xProperty.@N <> PropertyName Then Continue For
                Dim lvi As New NV_ListviewItem_Property With {.Text = xProperty.@N}
                If tplProperty.Item2 Is Nothing Then
                    lvi.PropertyType = NV_ListviewItem_Property.PropertyType_e.Custom
                Else
                    lvi.PropertyType = NV_ListviewItem_Property.PropertyType_e.ConfigurationSpecific
                End If
                lvi.SubItems.Add(tplProperty.Item2)
                lvi.SubItems.Add(xProperty.@V)
                lvi.SubItems.Add(xProperty.@EV)
                lsvItemInfo.Items.Add(lvi)
            Next
            lsvItemInfo.EndUpdate()
        Catch ex As Exception
            ' EndUpdate is repeated here so that a failure after BeginUpdate does not leave the
            ' list unable to repaint.
            lsvItemInfo.EndUpdate()
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    ''' <summary>
    ''' allowAddDirectory comes back True only if at least one folder existed and was not listed
    ''' yet, and only then is the file saved. Dropping a folder that is already listed changes
    ''' neither the flag nor the file.
    ''' </summary>
    Public Sub AddDirectoryToHomePage(lstDirectories As List(Of String), ByRef allowAddDirectory As Boolean)
        Try
            allowAddDirectory = False
            If xSettings Is Nothing Then ReadSettings()
            For Each strDirectory In lstDirectories
                If Directory.Exists(strDirectory) AndAlso Not xSettings.<D>.Any(Function(d) IsSamePath(d.@P, strDirectory)) Then
                    ' The element is added to xSettings at once, so a repeat of the same folder
                    ' later in the list is caught by the Any check.
                    xSettings.Add(<D P=<%= strDirectory %>/>)
                    allowAddDirectory = True
                End If
            Next
            If allowAddDirectory Then SaveSettings()
        Catch ex As Exception
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    ''' <summary>
    ''' Files not yet on the start page become its I entries.
    ''' </summary>
    Private Sub AddItemsToHomePage(lstPath As IEnumerable(Of String))
        Dim blnAdded As Boolean = False
        For Each strPath In lstPath
            If Not xSettings.<I>.Any(Function(x) IsSamePath(x.@P, strPath)) Then
                xSettings.Add(<I P=<%= strPath %>/>)
                blnAdded = True
            End If
        Next
        If blnAdded Then SaveSettings()
    End Sub

    Friend Sub flpMain_DragEnter(sender As Object, e As DragEventArgs) Handles flpMain.DragEnter
        Try
            ' Only file-list drags are accepted, and they are shown with the Copy effect.
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    ''' <summary>
    ''' Dropped folders become D entries and dropped files I entries of the start page.
    ''' </summary>
    Friend Sub flpMain_DragDrop(sender As Object, e As DragEventArgs) Handles flpMain.DragDrop
        Try
            Dim strDropped() As String = e.Data.GetData(DataFormats.FileDrop)
            ' GetData returns Nothing for a drag without a file list, which ends the drop without
            ' changes.
            If strDropped Is Nothing Then Exit Sub
            Dim allowAddDirectory As Boolean = False
            ' Paths are split by what exists on disk, so a path that is neither a folder nor a
            ' file ends up in neither list.
            AddDirectoryToHomePage(strDropped.Where(Function(s) Directory.Exists(s)).ToList, allowAddDirectory)
            AddItemsToHomePage(strDropped.Where(Function(s) File.Exists(s)))
            ' Reloads from memory, not from disk, and resets the stack to the start page with no
            ' panels checked.
            LoadActivePage(True, Nothing, False)
        Catch ex As Exception
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

#End Region

#Region "Search"

    ''' <summary>
    ''' With empty text, every panel is shown whatever the option buttons say. Otherwise a panel
    ''' shows when its file name contains the text, ignoring case, and either all items are chosen
    ''' or its box is checked. Example: "bolt" matching three panels, one of them checked, with
    ''' Selected items chosen, returns 1.
    ''' </summary>
    Private Function ApplySearchFilter() As Integer
        Dim intCount As Integer = 0
        For Each vp In flpMain.Controls.OfType(Of UserControlViewerPanel)()
            Dim blnShow As Boolean = True
            If txtSearch.Text <> String.Empty Then
                blnShow = vp.FileName.IndexOf(txtSearch.Text, StringComparison.OrdinalIgnoreCase) >= 0 AndAlso (optAllItems.Checked OrElse vp.chkViewerPanel.Checked)
            End If
            vp.Visible = blnShow
            If blnShow Then intCount += 1
        Next
        Return intCount
    End Function

    ''' <summary>
    ''' Bound to both the text box and the option button, so either change restarts the same delay
    ''' timer.
    ''' </summary>
    Friend Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged, optSelectedItems.CheckedChanged
        Try
            If ClearingSearch Then Exit Sub
            ' Stop followed by Start restarts the interval, so a burst of typing runs the filter
            ' once, after the pause.
            TimerSearchResultCount.Stop()
            TimerSearchResultCount.Start()
            imgWaitSearch.Visible = True
            lblSearchResultCounter.Visible = False
        Catch ex As Exception
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    Friend Sub TimerSearchResultCount_Tick(sender As Object, e As EventArgs) Handles TimerSearchResultCount.Tick
        Try
            ' Stopped first so that each restart runs the filter once. Full screen is left first
            ' because the filter sets Visible on every panel.
            TimerSearchResultCount.Stop()
            If IsFullScreen Then ExitFullscreen()
            lblSearchResultCounter.Text = ApplySearchFilter()
            imgWaitSearch.Visible = False
            lblSearchResultCounter.Visible = True
        Catch ex As Exception
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    ''' <summary>
    ''' Empties the box without restarting the count timer.
    ''' </summary>
    Public Sub ClearSearchFilters()
        Try
            ' The flag is cleared straight after the assignment, because TextChanged fires inside
            ' that assignment.
            ClearingSearch = True
            txtSearch.Text = String.Empty
            ClearingSearch = False
            ' In full screen the panels are left as they are; ExitFullscreen applies the now-empty
            ' filter when full screen ends.
            If Not IsFullScreen Then ApplySearchFilter()
        Catch ex As Exception
            ClearingSearch = False
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

#End Region

#Region "Open in SolidWorks"

    ''' <summary>
    ''' Connects once and reuses swAppMain on later calls, then hands the paths to the background
    ''' worker. If the connection fails, the status bar reports it and nothing is opened.
    ''' </summary>
    Public Sub OpenInSolidworksWithBackgroundWorker(lstPath As List(Of String), OpenMode As OpenInSolidWorks_e, OpenSilent As Boolean)
        Try
            If swAppMain Is Nothing Then
                Dim swConnection As New NetSldWorks.SwConnection
                Dim result As NetSldWorks.SwConnection.Result_SldWorksObject_e
                Dim swException As Exception = Nothing
                ' GetSldWorksObject1 is tried before CreateSldWorksObject1. Both are given the
                ' version read from the start page. An exception reported by the first is logged
                ' but does not prevent the second attempt.
                Dim swApp As SW.SldWorks = swConnection.GetSldWorksObject1(lstSldWorksInNV, GetSolidWorksVersionFromCurrentPage, True, False, True, result, swException)
                If swException IsNot Nothing Then ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, swException, String.Empty, "ID02")
                If swApp Is Nothing Then
                    swApp = swConnection.CreateSldWorksObject1(lstSldWorksInNV, 90, GetSolidWorksVersionFromCurrentPage, True, False, False, result, swException)
                End If
                If swApp Is Nothing Then
                    lblStatus.SetStatusText("QuaroRia could not connect to SolidWorks", StatusLabel.Interval_e.Error)
                    Exit Sub
                End If
                lstSldWorksInNV.Clear()
                swAppMain = swApp
                lstSldWorksInNV.Add(swAppMain)
                If swAppBatch IsNot Nothing Then lstSldWorksInNV.Add(swAppBatch)
            End If

            ' RunWorkerAsync throws while the worker is busy, so this waits for the earlier run.
            ' Pumping messages lets that run's RunWorkerCompleted execute on this thread.
            Do While BackgroundWorkerOpenInSW.IsBusy
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            Loop
            lblStatus.SetStatusText("Opening document(s)", StatusLabel.Interval_e.Progress)
            ' The arguments travel in a case-insensitive Hashtable, so DoWork reads nothing from
            ' the form's fields.
            Dim htArguments As New Hashtable(StringComparer.OrdinalIgnoreCase)
            htArguments.Add("dtError", dtError)
            htArguments.Add("lstPath", lstPath)
            htArguments.Add("swApp", swAppMain)
            htArguments.Add("OpenMode", OpenMode)
            htArguments.Add("OpenSilent", OpenSilent)
            BackgroundWorkerOpenInSW.RunWorkerAsync(htArguments)
        Catch ex As Exception
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    ''' <summary>
    ''' Runs off the UI thread: the outcome, exceptions included, goes back in e.Result.
    ''' </summary>
    Private Sub BackgroundWorkerOpenInSW_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerOpenInSW.DoWork
        Dim htArguments As Hashtable = e.Argument
        Dim swApp As SW.SldWorks = htArguments("swApp")
        Dim lstOpened As New List(Of String)
        Dim lstNotOpened As New List(Of String)
        Dim lstErrors As New List(Of Exception)

        ' Default leaves the options at 0. OpenSilent is ORed onto whatever the mode set, so
        ' Lightweight with silent combines three flags.
        Dim intOptions As Integer = 0
        Select Case CType(htArguments("OpenMode"), OpenInSolidWorks_e)
            Case OpenInSolidWorks_e.Resolved
                intOptions = swOpenDocOptions_e.swOpenDocOptions_LoadModel
            Case OpenInSolidWorks_e.Lightweight
                intOptions = swOpenDocOptions_e.swOpenDocOptions_OverrideDefaultLoadLightweight Or swOpenDocOptions_e.swOpenDocOptions_LoadLightweight
            Case OpenInSolidWorks_e.LargeDesignReview
                intOptions = swOpenDocOptions_e.swOpenDocOptions_LDR_EditAssembly
        End Select
        If htArguments("OpenSilent") Then intOptions = intOptions Or swOpenDocOptions_e.swOpenDocOptions_Silent

        ' Each path is tried on its own. An unknown extension or a null model puts it in
        ' NotOpened; an exception also adds it to Errors. One failure never stops the rest.
        For Each strPath As String In htArguments("lstPath")
            Try
                Dim intType As Integer
                Select Case UCase(Path.GetExtension(strPath))
                    Case ".SLDPRT"
                        intType = swDocumentTypes_e.swDocPART
                    Case ".SLDASM"
                        intType = swDocumentTypes_e.swDocASSEMBLY
                    Case ".SLDDRW"
                        intType = swDocumentTypes_e.swDocDRAWING
                    Case Else
                        lstNotOpened.Add(strPath)
                        Continue For
                End Select
                Dim intErrors As Integer = 0
                Dim intWarnings As Integer = 0
                ' OpenDoc6 fills intErrors and intWarnings, but they are not reported; success is
                ' judged only by a non-null model.
                Dim swModel As SW.ModelDoc2 = swApp.OpenDoc6(strPath, intType, intOptions, String.Empty, intErrors, intWarnings)
                If swModel Is Nothing Then
                    lstNotOpened.Add(strPath)
                Else
                    lstOpened.Add(strPath)
                End If
            Catch ex As Exception
                lstNotOpened.Add(strPath)
                lstErrors.Add(ex)
            End Try
        Next
        e.Result = New Hashtable From {{"Opened", lstOpened}, {"NotOpened", lstNotOpened}, {"Errors", lstErrors}}
    End Sub

    Private Sub BackgroundWorkerOpenInSW_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerOpenInSW.RunWorkerCompleted
        Try
            ' e.Error is set only when DoWork throws outside its per-file Try, and reading
            ' e.Result would then throw, so the handler exits.
            If e.Error IsNot Nothing Then
                ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, e.Error, String.Empty, "ID02")
                Exit Sub
            End If
            Dim htResult As Hashtable = e.Result
            For Each ex As Exception In htResult("Errors")
                ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID03")
            Next
            Dim lstNotOpened As List(Of String) = htResult("NotOpened")
            ' Any path that failed switches the status to an error listing file names only. The
            ' opened count is shown only when every path opened.
            If lstNotOpened.Count = 0 Then
                lblStatus.SetStatusText(CType(htResult("Opened"), List(Of String)).Count & " document(s) opened in SolidWorks", StatusLabel.Interval_e.Normal)
            Else
                lblStatus.SetStatusText("Could not open in SolidWorks: " & String.Join(", ", lstNotOpened.Select(Function(s) Path.GetFileName(s))), StatusLabel.Interval_e.Error)
            End If
        Catch ex As Exception
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    ''' <summary>
    ''' Walks swAppMain's documents and returns the first whose path matches by IsSamePath, handing
    ''' it back through swModel. Without a connection, or on an error, swModel stays Nothing and the
    ''' result is False.
    ''' </summary>
    Public Function IsFileOpenInSolidWorks(strPath As String, ByRef swModel As SW.ModelDoc2) As Boolean
        swModel = Nothing
        Try
            If swAppMain Is Nothing Then Return False
            Dim vDocuments As Object = swAppMain.GetDocuments
            If vDocuments Is Nothing Then Return False
            For Each vDocument In vDocuments
                Dim swDocument As SW.ModelDoc2 = TryCast(vDocument, SW.ModelDoc2)
                If swDocument IsNot Nothing AndAlso IsSamePath(swDocument.GetPathName, strPath) Then
                    swModel = swDocument
                    Return True
                End If
            Next
        Catch ex As Exception
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
        Return False
    End Function

    ''' <summary>
    ''' An empty string means there is no connection, no active document, or an error.
    ''' </summary>
    Public Function GetSolidWorksActiveDocument() As String
        Try
            If swAppMain Is Nothing Then Return String.Empty
            Dim swModel As SW.ModelDoc2 = swAppMain.ActiveDoc
            If swModel Is Nothing Then Return String.Empty
            Return swModel.GetPathName
        Catch ex As Exception
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
            Return String.Empty
        End Try
    End Function

#End Region

#Region "Batch"

    ''' <summary>
    ''' The trees are created on first use. If the list already holds items the user is asked, and
    ''' only Yes clears the list and both grids; otherwise nothing is cleared before filling.
    ''' </summary>
    Public Sub LoadBatchList(dtItems As DataTable, AddReferences As Boolean)
        Try
            If trvBatchModel Is Nothing Then BatchCreateTrees()
            If BatchTreeCount() > 0 Then
                If New frmClearBatchList().ShowDialog() = DialogResult.Yes Then ClearBatchLists(True, True, True)
            End If
            BatchFillTree(dtItems, AddReferences)
        Catch ex As Exception
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    Public Sub ClearBatchLists(batchList As Boolean, propertyGrid As Boolean, bomGrid As Boolean)
        Try
            ' The trees are cleared only if they were created, since the casts on Nothing would
            ' fail.
            If batchList AndAlso trvBatchModel IsNot Nothing Then BatchClearTrees()
            If propertyGrid Then dgvPropertyGrid.DataSource = Nothing
            If bomGrid Then dgvBomGrid.DataSource = Nothing
        Catch ex As Exception
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    Public Sub LoadPropertyGrid()
        Try
            ' Without a batch tree there is nothing to list, so the grid and tabs are left alone.
            If trvBatchModel Is Nothing Then Exit Sub
            dgvPropertyGrid.DataSource = BatchPropertyTable()
            TabControlBatch.SelectedTab = TabPagePropertyGrid
            ShowToolPanel(TabPageBatch)
        Catch ex As Exception
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    Public Sub LoadBomGrid()
        Try
            ' As in LoadPropertyGrid, nothing happens before the batch tree exists.
            If trvBatchModel Is Nothing Then Exit Sub
            dgvBomGrid.DataSource = BatchBomTable()
            TabControlBatch.SelectedTab = TabPageBomGrid
            ShowToolPanel(TabPageBatch)
        Catch ex As Exception
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    ' The Batch* helpers touch WPF types: where WPF is missing the first call throws, and the
    ' caller's Catch takes it.
    Private Sub BatchCreateTrees()
        ' Only the model tree goes on screen, hosted in an ElementHost. The flat tree is never
        ' added to a control; BatchBomTable uses it as a work list.
        Dim trvModel As New System.Windows.Controls.TreeView
        Dim ehModel As New System.Windows.Forms.Integration.ElementHost With {.Dock = DockStyle.Fill, .Child = trvModel}
        TabPageBatchList.Controls.Add(ehModel)
        trvBatchFlat = New System.Windows.Controls.TreeView
        trvBatchModel = trvModel
    End Sub

    Private Function BatchTreeCount() As Integer
        Return DirectCast(trvBatchModel, System.Windows.Controls.TreeView).Items.Count
    End Function

    Private Sub BatchClearTrees()
        DirectCast(trvBatchModel, System.Windows.Controls.TreeView).Items.Clear()
        DirectCast(trvBatchFlat, System.Windows.Controls.TreeView).Items.Clear()
    End Sub

    Private Sub BatchFillTree(dtItems As DataTable, AddReferences As Boolean)
        NetSW.GetBatchLists(dtItems, AddReferences, True, DirectCast(trvBatchModel, System.Windows.Controls.TreeView))
    End Sub

    ''' <summary>
    ''' One row per node, with File and Configuration fixed and one column per property name, added
    ''' as each name is first met. A property present in both CP and the node's configuration keeps
    ''' the configuration value, because that value is written second. Nodes lacking a property hold
    ''' DBNull there.
    ''' </summary>
    Private Function BatchPropertyTable() As DataTable
        Dim lstNodes As New List(Of NetSldWorks.NetSW.N_TreeViewItem)
        NetSW.GetNodeListFromTree(DirectCast(trvBatchModel, System.Windows.Controls.TreeView), lstNodes, True, True)
        Dim dt As New DataTable
        dt.Columns.Add("File")
        dt.Columns.Add("Configuration")
        For Each tn In lstNodes
            Dim dr As DataRow = dt.NewRow
            dr("File") = tn.FileName
            dr("Configuration") = tn.ConfigName
            Dim lstProperties As New List(Of XElement)(tn.XElement.<CP>.<PS>.<P>)
            Dim strConfigName As String = tn.ConfigName
            ' The configuration name is copied to a local so the lambda captures a plain string
            ' instead of the loop node.
            lstProperties.AddRange(tn.XElement.<CS>.<C>.Where(Function(c) c.@N = strConfigName).<PS>.<P>)
            For Each xProperty In lstProperties
                If Not dt.Columns.Contains(xProperty.@N) Then dt.Columns.Add(xProperty.@N)
                dr(xProperty.@N) = xProperty.@V
            Next
            dt.Rows.Add(dr)
        Next
        Return dt
    End Function

    Private Function BatchBomTable() As DataTable
        Dim trvFlat As System.Windows.Controls.TreeView = trvBatchFlat
        ' The flat tree is refreshed from the model tree first. Rows are then read from its items,
        ' one each, with Qty and the description for its configuration.
        NetSW.UpdateFlatListFromTree(DirectCast(trvBatchModel, System.Windows.Controls.TreeView), trvFlat, True)
        Dim dt As New DataTable
        dt.Columns.Add("File")
        dt.Columns.Add("Configuration")
        dt.Columns.Add("Quantity", GetType(Integer))
        dt.Columns.Add("Description")
        For Each tn As NetSldWorks.NetSW.N_TreeViewItem In trvFlat.Items
            dt.Rows.Add(tn.FileName, tn.ConfigName, tn.Qty, GetDescription(tn.XElement, tn.ConfigName))
        Next
        Return dt
    End Function

#End Region

#Region "Context menu"

    ''' <summary>
    ''' Checked panels take priority. Only when none is checked does the last clicked panel become
    ''' the single target, and with neither the list is empty.
    ''' </summary>
    Private Function GetCommandPaths() As List(Of String)
        Dim lstPath As List(Of String) = GetCheckedViewerPanel_Path()
        If lstPath.Count = 0 AndAlso ViewerPanelLastClicked IsNot Nothing Then lstPath.Add(ViewerPanelLastClicked.Path)
        Return lstPath
    End Function

    ''' <summary>
    ''' One handler serves four menu items: the sender picks the mode, and the plain item keeps
    ''' Default. With no target paths nothing happens.
    ''' </summary>
    Friend Sub cmdOpenInSolidWorks_Click(sender As Object, e As EventArgs) Handles cmdOpenInSolidWorks.Click, cmdOpenInSolidWorksResolved.Click, cmdOpenInSolidWorksLightweight.Click, cmdOpenInSolidWorksLargeDesignReview.Click
        Try
            Dim OpenMode As OpenMode_e = OpenMode_e.Default
            If sender Is cmdOpenInSolidWorksResolved Then OpenMode = OpenMode_e.Resolved
            If sender Is cmdOpenInSolidWorksLightweight Then OpenMode = OpenMode_e.Lightweight
            If sender Is cmdOpenInSolidWorksLargeDesignReview Then OpenMode = OpenMode_e.LargeDesignReview
            Dim lstPath As List(Of String) = GetCommandPaths()
            If lstPath.Count Then OpenInSolidworksWithBackgroundWorker(lstPath, OpenMode, False)
        Catch ex As Exception
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    Friend Sub cmdAddToBatchList_Click(sender As Object, e As EventArgs) Handles cmdAddToBatchList_ItemOnly.Click, cmdAddToBatchList_WithReferences.Click, cmdAddToBatchList_ItemDirectory.Click
        Try
            Dim lstPath As List(Of String) = GetCommandPaths()
            ' For the folder command, each distinct folder of the targets is listed in full, with
            ' its files sorted by name; a folder that no longer exists adds nothing.
            If sender Is cmdAddToBatchList_ItemDirectory Then
                Dim lstDirectoryFiles As New List(Of String)
                For Each strDirectory In lstPath.Select(Function(s) Path.GetDirectoryName(s)).Distinct(StringComparer.OrdinalIgnoreCase)
                    If Directory.Exists(strDirectory) Then lstDirectoryFiles.AddRange(GetSolidWorksFiles(strDirectory))
                Next
                lstPath = lstDirectoryFiles
            End If
            If lstPath.Count = 0 Then Exit Sub
            If IsFullScreen Then ExitFullscreen()

            ' Every path enters the batch table with quantity 1 and an empty configuration name.
            ' References are added only for the WithReferences item.
            Dim dtItems As New DataTable
            dtItems.Columns.Add("Path")
            dtItems.Columns.Add("QTY")
            dtItems.Columns.Add("ConfigName")
            For Each strPath In lstPath
                dtItems.Rows.Add(strPath, 1, String.Empty)
            Next
            TabControlBatch.SelectedTab = TabPageBatchList
            ShowToolPanel(TabPageBatch)
            LoadBatchList(dtItems, sender Is cmdAddToBatchList_WithReferences)
        Catch ex As Exception
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    Friend Sub cmdAddItemToHomePage_Click(sender As Object, e As EventArgs) Handles cmdAddItemToHomePage.Click
        Try
            If xSettings Is Nothing Then ReadSettings()
            AddItemsToHomePage(GetCommandPaths())
            ' LoadActivePage resets the stack without building panels, so the following rebuild
            ' shows the start page and keeps the checked paths.
            LoadActivePage(False, Nothing, False)
            ReCreateViewerPanelOnCurrentPage()
        Catch ex As Exception
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    Friend Sub cmdRemoveItemFromHomePage_Click(sender As Object, e As EventArgs) Handles cmdRemoveItemFromHomePage.Click
        Try
            If xSettings Is Nothing Then ReadSettings()
            Dim blnRemoved As Boolean = False
            For Each strPath In GetCommandPaths()
                ' The matches are collected first, so removing them does not disturb the query
                ' being walked.
                For Each xI In xSettings.<I>.Where(Function(x) IsSamePath(x.@P, strPath)).ToList
                    xI.Remove()
                    blnRemoved = True
                Next
            Next
            If blnRemoved Then
                SaveSettings()
            Else
                lblStatus.SetStatusText("The item belongs to a start page directory", StatusLabel.Interval_e.Normal)
            End If
            ' As when adding, the view returns to the start page with the checked paths kept.
            LoadActivePage(False, Nothing, False)
            ReCreateViewerPanelOnCurrentPage()
        Catch ex As Exception
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    ''' <summary>
    ''' Every D and I entry at or under the missing directory moves to the chosen one.
    ''' </summary>
    Friend Sub cmdReplaceDirectory_Click(sender As Object, e As EventArgs) Handles cmdReplaceDirectory.Click
        Try
            If ViewerPanelLastClicked Is Nothing Then Exit Sub
            If xSettings Is Nothing Then ReadSettings()
            Dim strOldDirectory As String = NormalizePath(ViewerPanelLastClicked.DirectoryName)
            Dim dlgDirNotFound As New frmDirNotFound
            dlgDirNotFound.lblDirectoryNotFound.Text = ViewerPanelLastClicked.DirectoryName
            ' Only an Abort result from frmDirNotFound goes on; any other answer leaves the
            ' settings untouched.
            If dlgDirNotFound.ShowDialog() <> DialogResult.Abort Then Exit Sub
            Dim strNewDirectory As String
            Using fbd As New FolderBrowserDialog
                If fbd.ShowDialog() <> DialogResult.OK Then Exit Sub
                ' Trailing separators are trimmed so that the suffix added below, which starts
                ' with '\', does not double one.
                strNewDirectory = fbd.SelectedPath.TrimEnd("\"c, "/"c)
            End Using
            ' With old C:\Old and new C:\New: D C:\Old becomes C:\New, and I C:\Old\Sub\a.sldprt
            ' becomes C:\New\Sub\a.sldprt. C:\Older\x stays, because the prefix test includes the
            ' separator.
            For Each xEntry In xSettings.Elements.Where(Function(x) x.Name = "D" OrElse x.Name = "I")
                Dim strPath As String = NormalizePath(xEntry.@P)
                If String.Equals(strPath, strOldDirectory, StringComparison.OrdinalIgnoreCase) Then
                    xEntry.@P = strNewDirectory
                ElseIf strPath.StartsWith(strOldDirectory & "\", StringComparison.OrdinalIgnoreCase) Then
                    xEntry.@P = strNewDirectory & strPath.Substring(strOldDirectory.Length)
                End If
            Next
            SaveSettings()
            ' The edits are saved first, then the start page is rebuilt from memory with the
            ' checked paths kept.
            LoadActivePage(False, Nothing, False)
            ReCreateViewerPanelOnCurrentPage()
        Catch ex As Exception
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

    Friend Sub cmdDeleteFileFromDirectory_Click(sender As Object, e As EventArgs) Handles cmdDeleteFileFromDirectory.Click
        Try
            Dim lstPath As List(Of String) = GetCommandPaths()
            If lstPath.Count = 0 Then Exit Sub
            ' Files are deleted only after an explicit Yes. Paths that no longer exist are skipped
            ' rather than raising an error.
            If MsgBox("Delete these file(s) from their directory?" & vbCrLf & vbCrLf & String.Join(vbCrLf, lstPath), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, MessageBoxTitle) <> MsgBoxResult.Yes Then Exit Sub
            For Each strPath In lstPath
                If File.Exists(strPath) Then File.Delete(strPath)
            Next
            ' On the start page, the stack is rebuilt so that folder scans drop the deleted files.
            ' Other pages keep their item list and are only rebuilt.
            If HomePageActive Then LoadActivePage(False, Nothing, False)
            ReCreateViewerPanelOnCurrentPage()
        Catch ex As Exception
            ErrorHandling(dtError, MethodInfo.GetCurrentMethod.Name, ex, String.Empty, "ID01")
        End Try
    End Sub

#End Region

End Class
