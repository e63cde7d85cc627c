Public Class QuaroRiaTests

    ''' <summary>
    ''' The names are sorted so assertions do not depend on the order in which panels are laid out.
    ''' </summary>
    Private Shared Function Names(panels As IEnumerable(Of UserControlViewerPanel)) As String()
        Return panels.Select(Function(vp) vp.FileName).OrderBy(Function(s) s).ToArray()
    End Function

    ''' <summary>
    ''' Reads what the viewer saved rather than what it shows.
    ''' </summary>
    Private Shared Function StartPage(nv As frmNV) As XElement
        Return XElement.Parse(IO.File.ReadAllText(nv.PathSettingsFile))
    End Function

    <Fact>
    Public Sub StartPageShowsAPanelPerFile()
        Dim other = NewFolder()
        ' Loose lies outside Folder, has a reference to a missing file and has an image in
        ' OverruledImages.
        WriteDoc(other, "Loose.SLDASM",
            <SwDoc>
                <Property Name="Description" Value="Loose" Text="Loose"/>
                <Configuration Name="A"><Reference Path="C:\Nowhere\Gone.SLDPRT" Configuration="" Quantity="1" Result="0"/></Configuration>
            </SwDoc>)
        IO.Directory.CreateDirectory(IO.Path.Combine(other, "OverruledImages"))
        Using bmp As New Bitmap(8, 8)
            bmp.Save(IO.Path.Combine(other, "OverruledImages", "Loose.png"), Imaging.ImageFormat.Png)
        End Using

        Dim nv = ShowViewer(<PAGE N="Start page" V="-1">
                                <D P=<%= Folder %>/><D P=<%= other & "\gone" %>/>
                                <I P=<%= other & "\Loose.SLDASM" %>/><I P=<%= other & "\Missing.SLDPRT" %>/>
                            </PAGE>)

        Assert.True(frmNV.HomePageActive)
        ' Six panels: the four files of Folder, Loose, and Missing; the missing directory adds
        ' none.
        Assert.Equal({"Bolt.SLDPRT", "Bracket.SLDASM", "Bracket.SLDDRW", "Loose.SLDASM", "Missing.SLDPRT", "Plate.SLDPRT"}, Names(Panels(nv)))
        Dim asm = Panel(nv, "Bracket.SLDASM")
        Assert.Equal(Sample("Bracket.SLDASM"), asm.Path)
        ' The assembly shows its first configuration, its Description and its two references.
        Assert.Equal("Default|Bracket|2", asm.ConfigName & "|" & asm.lblDescription.Text & "|" & asm.lblRefCount.Text)
        Assert.Equal(frmNV.ViewerPanelXeleType_e.Item, asm.ViewerPanelXeleType)
        Assert.NotNull(asm.imgMain.Image)
        ' A complete file inside a start-page directory shows none of the marker images.
        Assert.False(asm.imgWarning.Visible Or asm.imgMissingRef.Visible Or asm.imgScopeWarning.Visible Or asm.imgOverruledImage.Visible)
        Dim loose = Panel(nv, "Loose.SLDASM")
        ' Loose shows all three markers: a missing reference, a folder that is not a start-page
        ' directory, and an overruled image.
        Assert.True(loose.imgMissingRef.Visible And loose.imgScopeWarning.Visible And loose.imgOverruledImage.Visible)
        ' The overruled 8 x 8 image replaces the document's own picture.
        Assert.Equal(New Size(8, 8), loose.imgMain.Image.Size)
        ' A file that does not exist shows the warning image.
        Assert.True(Panel(nv, "Missing.SLDPRT").imgWarning.Visible)
    End Sub

    <Fact>
    Public Sub ClickOnAnAssemblyOpensItsReferencesAndBackReturns()
        Dim nv = ShowViewer(<PAGE N="Start page" V="-1"><D P=<%= Folder %>/></PAGE>)

        ' A part has no references to show, so the click adds no page and the stack keeps only the
        ' start page.
        Click(Panel(nv, "Plate.SLDPRT"), MouseButtons.Left)
        Assert.Equal(1, frmNV.SearchStack.Count)

        ' An assembly opens a Hierarchy page that shows its references as panels.
        Click(Panel(nv, "Bracket.SLDASM"), MouseButtons.Left)
        Assert.False(frmNV.HomePageActive)
        Assert.Equal(frmNV.StackType_e.Hierarchy, frmNV.htActiveStackItem("Type"))
        Assert.Equal({"Bolt.SLDPRT", "Plate.SLDPRT"}, Names(Panels(nv)))
        Assert.All(Panels(nv), Sub(vp)
                                   Assert.Equal(frmNV.ViewerPanelXeleType_e.Reference, vp.ViewerPanelXeleType)
                                   Assert.Equal(Sample("Bracket.SLDASM"), vp.PathParent)
                               End Sub)

        ' Back returns to the start page and rebuilds its four panels.
        nv.btnBack_Click(nv.btnBack, EventArgs.Empty)
        Assert.True(frmNV.HomePageActive)
        Assert.Equal(4, Panels(nv).Count)

        ' A page opened from an earlier page replaces the pages opened after that one.
        Click(Panel(nv, "Bracket.SLDDRW"), MouseButtons.Left)
        ' The drawing's page shows its one model.
        Assert.Equal({"Bracket.SLDASM"}, Names(Panels(nv)))
        ' The stack holds the start page and the drawing page; the assembly page opened before it
        ' was dropped.
        Assert.Equal(2, frmNV.SearchStack.Count)
        nv.btnBack_Click(nv.btnBack, EventArgs.Empty)
        Assert.True(frmNV.HomePageActive)
    End Sub

    ''' <summary>
    ''' Lists only the available items, then closes the menu so that the next right-click opens it
    ''' fresh.
    ''' </summary>
    Private Shared Function Offered(nv As frmNV) As String()
        Dim items = nv.cmsViewerPanel.Items.Cast(Of ToolStripItem).Where(Function(i) i.Available).Select(Function(i) i.Name).ToArray()
        nv.cmsViewerPanel.Close()
        Return items
    End Function

    <Fact>
    Public Sub RightClickSetsUpTheMenu()
        Dim nv = ShowViewer(<PAGE N="Start page" V="-1"><D P=<%= Folder %>/><I P=<%= NewFolder() & "\gone\Missing.SLDPRT" %>/></PAGE>)

        Click(Panel(nv, "Plate.SLDPRT"), MouseButtons.Right)
        ' A part on the start page offers open, batch, remove from the start page and delete.
        Assert.Equal({"cmdOpenInSolidWorks", "cmdAddToBatchList", "cmdRemoveItemFromHomePage", "cmdDeleteFileFromDirectory"}, Offered(nv))
        Assert.Equal("Open in SolidWorks", nv.cmdOpenInSolidWorks.Text)

        Panel(nv, "Bolt.SLDPRT").chkViewerPanel.Checked = True
        ' With a panel checked, right-clicking an assembly adds three more ways to open it, and
        ' the open text changes for a selection.
        Click(Panel(nv, "Bracket.SLDASM"), MouseButtons.Right)
        Assert.Equal({"cmdOpenInSolidWorks", "cmdOpenInSolidWorksResolved", "cmdOpenInSolidWorksLightweight", "cmdOpenInSolidWorksLargeDesignReview",
                      "cmdAddToBatchList", "cmdRemoveItemFromHomePage", "cmdDeleteFileFromDirectory"}, Offered(nv))
        Assert.Equal("Open selected item(s) in SolidWorks", nv.cmdOpenInSolidWorks.Text)

        ' A missing file on the start page: remove it, or replace its missing directory.
        Click(Panel(nv, "Missing.SLDPRT"), MouseButtons.Right)
        Assert.Equal({"cmdRemoveItemFromHomePage", "cmdReplaceDirectory"}, Offered(nv))

        Panel(nv, "Bolt.SLDPRT").chkViewerPanel.Checked = False
        ' Inside the assembly's page, a part offers add to the start page in place of remove.
        Click(Panel(nv, "Bracket.SLDASM"), MouseButtons.Left)
        Click(Panel(nv, "Plate.SLDPRT"), MouseButtons.Right)
        Assert.Equal({"cmdOpenInSolidWorks", "cmdAddToBatchList", "cmdAddItemToHomePage", "cmdDeleteFileFromDirectory"}, Offered(nv))

        ' In full screen the menu offers only open.
        nv.FullScreen(Panel(nv, "Plate.SLDPRT"))
        Click(Panel(nv, "Plate.SLDPRT"), MouseButtons.Right)
        Assert.Equal({"cmdOpenInSolidWorks"}, Offered(nv))
    End Sub

    <Fact>
    Public Sub FullScreenShowsOnePanelAndAClickLeavesIt()
        Dim nv = ShowViewer(<PAGE N="Start page" V="-1"><D P=<%= Folder %>/></PAGE>)
        Dim asm = Panel(nv, "Bracket.SLDASM")
        Dim normalSize = asm.Size

        ' The full-screen icon hides every other panel and enlarges this one.
        Raise(asm.imgFullScreen, "OnMouseClick", Mouse(MouseButtons.Left))
        Assert.True(nv.IsFullScreen)
        Assert.Equal({"Bracket.SLDASM"}, Names(Panels(nv).Where(Function(vp) vp.Visible)))
        Assert.True(asm.Width > normalSize.Width)

        ' In full screen a click only leaves it: no reference page opens.
        Click(asm, MouseButtons.Left)
        Assert.False(nv.IsFullScreen)
        ' Leaving full screen shows all four panels again at their former size.
        Assert.Equal(4, Panels(nv).Where(Function(vp) vp.Visible).Count)
        Assert.Equal(normalSize, asm.Size)
        Assert.True(frmNV.HomePageActive)
    End Sub

    <Fact>
    Public Sub ItemInfoListsThePropertiesOfTheFileAndItsConfigurations()
        Dim nv = ShowViewer(<PAGE N="Start page" V="-1"><D P=<%= Folder %>/></PAGE>)
        Dim asm = Panel(nv, "Bracket.SLDASM")
        ' Each row is shown as name|configuration|value|image index.
        Dim rows = Function() nv.lsvItemInfo.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(1).Text & "|" & i.SubItems(2).Text & "|" & i.ImageIndex).ToArray()

        Raise(asm.imgInfo, "OnClick", EventArgs.Empty)
        Assert.Same(nv.TabPageItemInfo, nv.TabControlTools.SelectedTab)
        ' File properties have an empty configuration and image 0; configuration properties name
        ' their configuration and use image 1.
        Assert.Equal({"Description||Bracket|0", "Author||QuaroRia|0", "PartNo|Default|100-1|1", "PartNo|Heavy|100-2|1"}, rows())

        ' With these arguments only the Default row of PartNo remains, although Heavy has one too.
        nv.UpdatePropertyUsagePanel(asm.Name, asm.xEle, True, "PartNo")
        Assert.Equal({"PartNo|Default|100-1|1"}, rows())
    End Sub

    <Fact>
    Public Sub SearchFiltersPanelsByFileNameAndCountsThem()
        Dim nv = ShowViewer(<PAGE N="Start page" V="-1"><D P=<%= Folder %>/></PAGE>)
        Dim visible = Function() Names(Panels(nv).Where(Function(vp) vp.Visible))

        ' Typing starts the timer and shows the wait image; the test runs the tick by hand.
        nv.txtSearch.Text = "bracket"
        Assert.True(nv.TimerSearchResultCount.Enabled And nv.imgWaitSearch.Visible)
        nv.TimerSearchResultCount_Tick(nv.TimerSearchResultCount, EventArgs.Empty)
        ' The match ignores case: "bracket" finds two files.
        Assert.Equal("2", nv.lblSearchResultCounter.Text)
        Assert.Equal({"Bracket.SLDASM", "Bracket.SLDDRW"}, visible())

        Panel(nv, "Bracket.SLDDRW").chkViewerPanel.Checked = True
        ' Selected items limit the matches to checked panels, so only the drawing stays.
        nv.optSelectedItems.Checked = True
        nv.TimerSearchResultCount_Tick(nv.TimerSearchResultCount, EventArgs.Empty)
        Assert.Equal({"Bracket.SLDDRW"}, visible())

        ' Clearing the filters shows all four panels again.
        nv.ClearSearchFilters()
        Assert.Equal(4, visible().Length)
    End Sub

    <Fact>
    Public Sub CheckChangeWithSelectedItemsClearsTheSearch()
        Dim nv = ShowViewer(<PAGE N="Start page" V="-1"><D P=<%= Folder %>/></PAGE>)
        nv.optSelectedItems.Checked = True
        nv.txtSearch.Text = "Bolt"

        ' Checking a panel while selected items is on clears the search text and counter, stops
        ' the timer and shows every panel.
        Panel(nv, "Plate.SLDPRT").chkViewerPanel.Checked = True

        Assert.Equal(String.Empty, nv.txtSearch.Text)
        Assert.Equal("0", nv.lblSearchResultCounter.Text)
        Assert.False(nv.TimerSearchResultCount.Enabled)
        Assert.Equal(4, Panels(nv).Where(Function(vp) vp.Visible).Count)
    End Sub

    <Fact>
    Public Sub ScopeWarningAddsTheItemsDirectoryToTheStartPage()
        Dim other = NewFolder()
        WriteDoc(other, "Loose.SLDPRT", <SwDoc/>)
        ' The file's folder is not a D entry, so the panel shows the scope warning.
        Dim nv = ShowViewer(<PAGE N="Start page" V="-1"><I P=<%= other & "\Loose.SLDPRT" %>/></PAGE>)
        Assert.True(Panel(nv, "Loose.SLDPRT").imgScopeWarning.Visible)

        Answer(GetType(frmDirectoryNotAdded), "Yes_Button")
        Raise(Panel(nv, "Loose.SLDPRT").imgScopeWarning, "OnClick", EventArgs.Empty)

        ' Answering Yes saves the file's folder as a D entry, and the warning goes.
        Assert.Equal({other}, StartPage(nv).<D>.Select(Function(d) d.@P.Replace("\", "/")).ToArray())
        Assert.False(Panel(nv, "Loose.SLDPRT").imgScopeWarning.Visible)
    End Sub

    <Fact>
    Public Sub DropOnTheViewerFillsTheStartPage()
        Dim other = NewFolder()
        Dim loose = WriteDoc(other, "Loose.SLDPRT", <SwDoc/>)
        Dim nv = ShowViewer(<PAGE N="Start page" V="-1"/>)
        Assert.Empty(Panels(nv))

        Dim data As New DataObject(DataFormats.FileDrop, {Folder, loose})
        nv.flpMain_DragDrop(nv.flpMain, New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))

        Assert.Equal({Folder}, StartPage(nv).<D>.Select(Function(d) d.@P).ToArray())
        Assert.Equal({loose}, StartPage(nv).<I>.Select(Function(i) i.@P).ToArray())
        Assert.Equal(5, Panels(nv).Count)
    End Sub

    <Fact>
    Public Sub OpenInSolidWorksOpensTheFilesInARunningInstanceOfThePagesVersion()
        ' The page asks for version 30; two instances are offered, one of version 28 and one of
        ' version 30.
        Dim nv = ShowViewer(<PAGE N="Start page" V="30"><D P=<%= Folder %>/></PAGE>)
        Dim sw As New SldWorks("30.1.0")
        nv.lstSldWorksInNV.Add(New SldWorks("28.0.0"))
        nv.lstSldWorksInNV.Add(sw)

        Raise(Panel(nv, "Plate.SLDPRT").imgOpenInSolidWorks, "OnMouseClick", Mouse(MouseButtons.Left))
        ' The open finishes later, so the test waits for the status text before checking.
        WaitFor(Function() nv.lblStatus.Text.Contains("opened"))
        ' The version-30 instance is chosen and kept as swAppMain.
        Assert.Same(sw, nv.swAppMain)
        Assert.Equal(Sample("Plate.SLDPRT"), sw.ActiveDoc.GetPathName())

        Panel(nv, "Bolt.SLDPRT").chkViewerPanel.Checked = True
        Panel(nv, "Bracket.SLDASM").chkViewerPanel.Checked = True
        ' The sender is the resolved item, while the same handler serves each open command; the
        ' two checked panels are opened.
        nv.cmdOpenInSolidWorks_Click(nv.cmdOpenInSolidWorksResolved, EventArgs.Empty)
        WaitFor(Function() nv.lblStatus.Text.StartsWith("2 document(s)"))
        ' Three documents: Plate from before, then Bolt and Bracket.
        Assert.Equal(3, sw.GetDocumentCount())
        Dim swModel As ModelDoc2 = Nothing
        ' The open file is found, and its model is an assembly.
        Assert.True(nv.IsFileOpenInSolidWorks(Sample("Bracket.SLDASM"), swModel))
        Assert.IsType(Of AssemblyDoc)(swModel)
    End Sub

    <Fact>
    Public Sub OpenInSolidWorksWithoutAnInstanceOfThePagesVersionReportsIt()
        Dim nv = ShowViewer(<PAGE N="Start page" V="30"><D P=<%= Folder %>/></PAGE>)
        ' Only a version-28 instance exists for a page that asks for 30.
        nv.lstSldWorksInNV.Add(New SldWorks("28.0.0"))
        Dim before = nv.dtError.Rows.Count

        nv.ViewerPanelLastClicked = Panel(nv, "Plate.SLDPRT")
        nv.cmdOpenInSolidWorks_Click(nv.cmdOpenInSolidWorks, EventArgs.Empty)

        Assert.Equal("QuaroRia could not connect to SolidWorks", nv.lblStatus.Text)
        Assert.Null(nv.swAppMain)
        ' The search of the running object table failed, and was logged.
        Assert.Equal(before + 1, nv.dtError.Rows.Count)
    End Sub

    <Fact>
    Public Sub BatchButtonsWithoutWpfEndInALoggedError()
        Dim nv = ShowViewer(<PAGE N="Start page" V="-1"><D P=<%= Folder %>/></PAGE>)
        Dim before = nv.dtError.Rows.Count

        ' The batch click fails here; the error is logged, the status is not Ready and the viewer
        ' stays open.
        Raise(Panel(nv, "Bracket.SLDASM").imgBatch, "OnMouseClick", Mouse(MouseButtons.Left))

        Assert.True(nv.dtError.Rows.Count > before)
        Assert.NotEqual("Ready", nv.lblStatus.Text)
        Assert.True(nv.Visible)
    End Sub

    <Fact>
    Public Sub StartPageCommandsAddAndRemoveItems()
        Dim nv = ShowViewer(<PAGE N="Start page" V="-1"><D P=<%= Folder %>/></PAGE>)
        ' Opens the assembly's page and checks its two references there.
        Click(Panel(nv, "Bracket.SLDASM"), MouseButtons.Left)
        Panel(nv, "Bolt.SLDPRT").chkViewerPanel.Checked = True
        Panel(nv, "Plate.SLDPRT").chkViewerPanel.Checked = True

        nv.cmdAddItemToHomePage_Click(nv.cmdAddItemToHomePage, EventArgs.Empty)
        Assert.Equal({Sample("Plate.SLDPRT"), Sample("Bolt.SLDPRT")}, StartPage(nv).<I>.Select(Function(i) i.@P).ToArray())
        Assert.True(frmNV.HomePageActive)

        ' The checked panels stay checked, so remove acts on both.
        nv.cmdRemoveItemFromHomePage_Click(nv.cmdRemoveItemFromHomePage, EventArgs.Empty)
        Assert.Empty(StartPage(nv).<I>)

        ' A file of a start-page directory has no entry of its own to remove.
        Panels(nv).ForEach(Sub(vp) vp.chkViewerPanel.Checked = False)
        ' With nothing checked, the last clicked panel is the target.
        nv.ViewerPanelLastClicked = Panel(nv, "Plate.SLDPRT")
        nv.cmdRemoveItemFromHomePage_Click(nv.cmdRemoveItemFromHomePage, EventArgs.Empty)
        Assert.Equal("The item belongs to a start page directory", nv.lblStatus.Text)
        ' The panel stays, since its entry is the directory.
        Assert.Equal(4, Panels(nv).Count)
    End Sub

    <Fact>
    Public Sub ReplaceDirectoryMovesTheEntriesUnderTheMissingFolder()
        Dim root = NewFolder()
        Dim moved = root & "\moved"
        IO.Directory.CreateDirectory(IO.Path.Combine(root, "moved"))
        WriteDoc(moved, "Loose.SLDPRT", <SwDoc/>)
        ' old\sub starts with old, and older starts with the same letters but names a different
        ' folder.
        Dim nv = ShowViewer(<PAGE N="Start page" V="-1">
                                <D P=<%= root & "\old" %>/><D P=<%= root & "\old\sub" %>/><D P=<%= root & "\older" %>/>
                                <I P=<%= root & "\old\Loose.SLDPRT" %>/>
                            </PAGE>)
        Assert.False(Panel(nv, "Loose.SLDPRT").FileFound)

        nv.ViewerPanelLastClicked = Panel(nv, "Loose.SLDPRT")
        Answer(GetType(frmDirNotFound), "Abort_Button")
        AnswerFolderBrowser(moved)
        nv.cmdReplaceDirectory_Click(nv.cmdReplaceDirectory, EventArgs.Empty)

        ' The dialog names the missing directory, root\old.
        Assert.Equal((root & "\old").Replace("\", "/"), DirectCast(LastAnswered, frmDirNotFound).lblDirectoryNotFound.Text.Replace("\", "/"))
        ' Every entry under old moves to moved, so old\sub becomes moved\sub, while older stays as
        ' it is.
        Assert.Equal({moved, moved & "\sub", root & "\older", moved & "\Loose.SLDPRT"}.Select(Function(p) p.Replace("\", "/")),
                     StartPage(nv).Elements.Select(Function(x) x.@P.Replace("\", "/")))
        Assert.True(Panel(nv, "Loose.SLDPRT").FileFound)
    End Sub

    <Fact>
    Public Sub EachDialogOpensAndItsButtonsGiveTheirResult()
        ' Each case gives a factory, a button name and the result that button should give.
        Dim cases As New List(Of Tuple(Of Func(Of Form), String, DialogResult)) From {
            Tuple.Create(Of Func(Of Form), String, DialogResult)(Function() New frmAllowOverWriteFiles, "OK_Button", DialogResult.OK),
            Tuple.Create(Of Func(Of Form), String, DialogResult)(Function() New frmAllowOverWriteFiles, "No_Button", DialogResult.No),
            Tuple.Create(Of Func(Of Form), String, DialogResult)(Function() New frmDirectoryNotAdded, "Yes_Button", DialogResult.Yes),
            Tuple.Create(Of Func(Of Form), String, DialogResult)(Function() New frmDirectoryNotAdded, "No_Button", DialogResult.No),
            Tuple.Create(Of Func(Of Form), String, DialogResult)(Function() New frmDirectoryNotAdded, "Cancel_Button", DialogResult.Cancel),
            Tuple.Create(Of Func(Of Form), String, DialogResult)(Function() New frmClearBatchList, "OK_Button", DialogResult.Yes),
            Tuple.Create(Of Func(Of Form), String, DialogResult)(Function() New frmClearBatchList, "Cancel_Button", DialogResult.No),
            Tuple.Create(Of Func(Of Form), String, DialogResult)(Function() New frmDirNotFound, "Abort_Button", DialogResult.Abort),
            Tuple.Create(Of Func(Of Form), String, DialogResult)(Function() New frmFilesUnableToCopy, "OK_Button", DialogResult.OK),
            Tuple.Create(Of Func(Of Form), String, DialogResult)(Function() New frmActivateLicense, "OK_Button", DialogResult.OK),
            Tuple.Create(Of Func(Of Form), String, DialogResult)(Function() New frmActivateLicense, "Cancel_Button", DialogResult.Cancel),
            Tuple.Create(Of Func(Of Form), String, DialogResult)(Function() New frmCheckedItems, "OK_Button", DialogResult.OK),
            Tuple.Create(Of Func(Of Form), String, DialogResult)(Function() New frmCheckedItems, "Cancel_Button", DialogResult.Cancel),
            Tuple.Create(Of Func(Of Form), String, DialogResult)(Function() New frmDirectoryManagerInfo, "OK_Button", DialogResult.OK),
            Tuple.Create(Of Func(Of Form), String, DialogResult)(Function() New frmFeedback, "OK_Button", DialogResult.OK),
            Tuple.Create(Of Func(Of Form), String, DialogResult)(Function() New frmFeedback, "Cancel_Button", DialogResult.Cancel),
            Tuple.Create(Of Func(Of Form), String, DialogResult)(Function() New frmRequestLicense, "cmdNext", DialogResult.Yes),
            Tuple.Create(Of Func(Of Form), String, DialogResult)(Function() New frmRequestLicense, "cmdCancel", DialogResult.Cancel),
            Tuple.Create(Of Func(Of Form), String, DialogResult)(Function() New frmSoftwareUpdate, "OK_Button", DialogResult.OK)}
        For Each c In cases
            Dim dlg As Form = c.Item1.Invoke()
            Answer(dlg.GetType(), c.Item2)
            ' The form's name is added to both sides so that a failure shows which dialog it was.
            Assert.Equal(c.Item3.ToString() & " " & dlg.Name, dlg.ShowDialog().ToString() & " " & dlg.Name)
        Next

        Dim drop As New frmDropSolidWorksFile
        ' The dialog reads this path and lists the references before the assembly.
        drop.lblFileToDrop.Text = Sample("Bracket.SLDASM")
        Answer(GetType(frmDropSolidWorksFile), "Cancel_Button")
        Assert.Equal(DialogResult.Cancel, drop.ShowDialog())
        Assert.Equal({"Bolt", "Plate", "Bracket"}, drop.lsvFiles.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
        Answer(GetType(frmDropSolidWorksFile), "OK_Button")
        Assert.Equal(DialogResult.OK, drop.ShowDialog())

        Dim splash As New frmSplashScreenWait
        splash.Show()
        Assert.True(splash.Visible)
        splash.Close()
    End Sub

End Class

''' <summary>
''' Exported as IPlugin, so MEF finds it in any copy of this assembly.
''' </summary>
<Export(GetType(PluginInterface.IPlugin))>
Public Class SamplePlugin
    Implements PluginInterface.IPlugin
End Class

Public Class PluginLoaderTests

    <Fact>
    Public Sub LoaderFindsExportedPluginsInAFolderAndNeedsTheFolder()
        Dim dir = NewFolder()
        ' A copy of this test assembly, renamed, is the only file in the folder.
        IO.File.Copy(GetType(SamplePlugin).Assembly.Location, IO.Path.Combine(dir, "Plugin.dll"))

        ' A folder holding the copy gives exactly one SamplePlugin, and an empty folder gives
        ' none.
        Assert.IsType(Of SamplePlugin)(New MEFPluginLoader(dir).Plugins.Single())
        Assert.Empty(New MEFPluginLoader(NewFolder()).Plugins)
        ' A folder that does not exist throws instead of giving an empty list.
        Assert.Throws(Of IO.DirectoryNotFoundException)(Function() New MEFPluginLoader(IO.Path.Combine(dir, "missing")))
    End Sub

End Class
