
''' <summary>
''' Checks NetSW's reading of documents into XElement items, its matching of drawings to models and
''' its image fallback, then SwConnection's choice of a SldWorks instance. Get_xItems takes a list
''' of paths and a flag that follows references, and returns flat items in which a referenced file
''' comes before the file that uses it. Some tests write their own documents with WriteDoc into a
''' fresh NewFolder, so no test sees another's files. The SwConnection tests build SldWorks objects
''' of set revisions, one with a document open, and check which one each flag combination returns.
''' </summary>
Public Class NetSldWorksTests

    ''' <summary>
    ''' Rebuilds an item's path with a backslash, in the same form as Sample, so it can be compared
    ''' with Sample results and used as a key of byModel.
    ''' </summary>
    Private Shared Function Path(x As XElement) As String
        Return x.@L & "\" & x.@F & x.@E
    End Function

    <Fact>
    Public Sub GetXItemsReadsAnAssemblyAndItsReferencesFirst()
        ' With the flag True, the assembly's referenced parts are read as items of their own.
        Dim items = New NetSW().Get_xItems(New List(Of String) From {Sample("Bracket.SLDASM")}, True)

        ' Plate and Bolt, the references, come before Bracket, so the assembly is the last item.
        Assert.Equal({"Plate", "Bolt", "Bracket"}, items.Select(Function(x) x.@F).ToArray())
        Dim asm = items.Last
        Assert.Equal("Bracket", asm.<CP>.<PS>.<P>.Single(Function(p) p.@N = "Description").@V)
        ' Each configuration is shown as N|A|PA: Default has A "1" and an empty PA, while Heavy
        ' has A "0" and PA "Default".
        Assert.Equal({"Default|1|", "Heavy|0|Default"}, asm.<CS>.<C>.Select(Function(c) c.@N & "|" & c.@A & "|" & c.@PA).ToArray())
        ' The second configuration, Heavy, holds a single property whose V is 100-2.
        Assert.Equal("100-2", asm.<CS>.<C>(1).<PS>.<P>.Single().@V)
        ' Stored under C:\Old, found beside the assembly.
        Dim refs = asm.<CS>.<C>(0).<RS>.<R>.ToList()
        ' References keep their order in the document, and each has the configuration it uses in
        ' CN.
        Assert.Equal({"Plate|Thin", "Bolt|M8"}, refs.Select(Function(r) r.@F & "|" & r.@CN).ToArray())
        Assert.All(refs, Sub(r)
                             Assert.Equal(Folder, r.@L)
                             ' Every reference here resolves, so each has RF "1".
                             Assert.Equal("1", r.@RF)
                             Assert.Equal("0|1|0", r.@Q & "|" & r.@QS & "|" & r.@QV)
                         End Sub)
        ' A configuration's fourth array (text) is V, its third (evaluated value) EV.
        Dim thin = items(0).<CS>.<C>.Single(Function(c) c.@N = "Thin")
        Assert.Equal("=D1|5", thin.<PS>.<P>.Single().@V & "|" & thin.<PS>.<P>.Single().@EV)
    End Sub

    <Fact>
    Public Sub GetXItemsWithoutReferencesReadsOnlyTheFile()
        ' The same path is given twice with references off: it yields a single item, and no
        ' referenced file becomes an item.
        Dim items = New NetSW().Get_xItems(New List(Of String) From {Sample("Bracket.SLDASM"), Sample("Bracket.SLDASM")}, False)
        Assert.Equal("Bracket", items.Single().@F)
        ' Even unread, the references are still listed under the assembly's first configuration.
        Assert.Equal(2, items.Single().<CS>.<C>(0).<RS>.<R>.Count)
    End Sub

    <Fact>
    Public Sub GetXItemsFlagsMissingReferencesAndCountsSuppressedRepeats()
        Dim dir = NewFolder()
        Dim part = dir & "\Pin.SLDPRT"
        WriteDoc(dir, "Pin.SLDPRT", <SwDoc><Configuration Name="Default"/></SwDoc>)
        ' Frame holds two entries for Pin, with Result -1 and 0, plus one entry whose path does
        ' not exist.
        Dim asm = WriteDoc(dir, "Frame.SLDASM",
            <SwDoc>
                <Configuration Name="Default">
                    <Reference Path=<%= part %> Configuration="Default" Quantity="0" Result="-1"/>
                    <Reference Path=<%= part %> Configuration="Default" Quantity="0" Result="0"/>
                    <Reference Path="C:\Nowhere\Gone.SLDPRT" Configuration="Default" Quantity="3" Result="0"/>
                </Configuration>
            </SwDoc>)
        ' The text file is not XML, so it cannot be read as a document.
        IO.File.WriteAllText(dir & "\Broken.SLDPRT", "not a document")

        Dim items = New NetSW().Get_xItems(New List(Of String) From {asm, dir & "\Broken.SLDPRT"}, True)

        ' Pin comes first as a reference, then the listed files in order; Gone never becomes an
        ' item.
        Assert.Equal({"Pin", "Frame", "Broken"}, items.Select(Function(x) x.@F).ToArray())
        Dim refs = items(1).<CS>.<C>.<RS>.<R>.ToList()
        ' The two Pin entries merge into one R, so three entries give two.
        Assert.Equal(2, refs.Count)
        ' The merged Pin entry has Q 2 although each entry said Quantity 0, with QS 0, QV 1 and RF
        ' 1.
        Assert.Equal("2|0|1|1", refs(0).@Q & "|" & refs(0).@QS & "|" & refs(0).@QV & "|" & refs(0).@RF)
        ' Gone keeps its name from the path and gets RF "0".
        Assert.Equal("Gone|0", refs(1).@F & "|" & refs(1).@RF)
        ' A file that can't be read keeps only its file attributes.
        Assert.Empty(items(2).<CP>.<PS>.<P>)
        Assert.Empty(items(2).<CS>)
    End Sub

    <Fact>
    Public Sub GetXItemsReadsADrawingsModels()
        Dim dir = NewFolder()
        ' Lost.SLDDRW points at a model that does not exist.
        Dim drw = WriteDoc(dir, "Lost.SLDDRW", <SwDoc><ExternalReference Path="C:\Nowhere\Lost.SLDASM"/></SwDoc>)

        ' With references on, Bracket.SLDDRW pulls in its model, Bracket.SLDASM, and that model's
        ' parts.
        Dim items = New NetSW().Get_xItems(New List(Of String) From {Sample("Bracket.SLDDRW"), drw}, True)

        ' @E is appended only for assemblies and drawings, so that Bracket.SLDASM and
        ' Bracket.SLDDRW can be told apart.
        Assert.Equal({"Plate", "Bolt", "Bracket.SLDASM", "Bracket.SLDDRW", "Lost.SLDDRW"}, items.Select(Function(x) x.@F & If(x.@E = ".SLDASM" Or x.@E = ".SLDDRW", x.@E, "")).ToArray())
        Dim drawing = items(3)
        ' A drawing has no CS; its models sit directly under RS.
        Assert.Empty(drawing.<CS>)
        ' The separators are normalised so the comparison does not depend on how the path was
        ' joined.
        Assert.Equal(Sample("Bracket.SLDASM").Replace("\", "/"), Path(drawing.<RS>.<R>.Single()).Replace("\", "/"))
        Assert.Equal("0", items(4).<RS>.<R>.Single().@RF)
    End Sub

    <Fact>
    Public Sub GetMatchedDrawingsMapsEachModelToTheDrawingsOfIt()
        Dim sw As New NetSW
        ' The models are read with their references and the drawing without, and the models' paths
        ' are then passed as the list to match.
        Dim models = sw.Get_xItems(New List(Of String) From {Sample("Bracket.SLDASM")}, True)
        Dim drawings = sw.Get_xItems(New List(Of String) From {Sample("Bracket.SLDDRW")}, False)
        Dim byModel As New SortedList(StringComparer.OrdinalIgnoreCase)
        Dim lstDrawing As New List(Of String)

        ' byModel ignores case in its keys; lstDrawing collects the drawing paths.
        sw.GetMatchedDrawings(models, drawings, models.Select(Function(x) Path(x)).ToList(), byModel, lstDrawing)

        Dim drawingPath = Path(drawings.Single())
        Assert.Equal({drawingPath}, lstDrawing.ToArray())
        ' Only the assembly gets a key, because the drawing shows Bracket.SLDASM and neither part.
        Assert.Equal(1, byModel.Count)
        Assert.Equal({drawingPath}, DirectCast(byModel(Path(models.Last)), List(Of String)).ToArray())
    End Sub

    <Fact>
    Public Sub GetSolidWorksImageFallsBackToTheThumbnail()
        Dim sw As New NetSW
        ' The documents hold no preview: the file's icon at 256 x 256.
        Dim icon = sw.GetSolidWorksImage(Sample("Bracket.SLDASM"), String.Empty)
        Assert.Equal(New Size(256, 256), icon.Size)

        Dim dir = NewFolder()
        ' A red image 100 wide and 50 high, twice as wide as it is tall.
        Using bmp As New Bitmap(100, 50)
            Using g = Graphics.FromImage(bmp) : g.Clear(Color.Red) : End Using
            bmp.Save(IO.Path.Combine(dir, "wide.png"), Imaging.ImageFormat.Png)
        End Using
        Dim img As Bitmap = sw.GetSolidWorksImage(dir & "\wide.png", String.Empty)
        ' Scaled to fit and centred: 256 x 128 in the middle.
        Assert.Equal(Color.Red.ToArgb(), img.GetPixel(128, 128).ToArgb())
        ' 100 x 50 scales to 256 x 128, placed from y 64 to y 192, so y 10 lies outside it and is
        ' transparent.
        Assert.Equal(0, img.GetPixel(128, 10).A)

        ' A file that does not exist gives Nothing rather than an image.
        Assert.Null(sw.GetSolidWorksImage(dir & "\missing.SLDPRT", String.Empty))
    End Sub

    ''' <summary>
    ''' Opening Plate.SLDPRT in the new instance gives it a document, which the flag tests tell
    ''' apart from instances with none.
    ''' </summary>
    Private Shared Function Instance(revision As String, Optional withVisibleDocument As Boolean = False) As SldWorks
        Dim sw As New SldWorks(revision)
        If withVisibleDocument Then sw.OpenDoc6(Sample("Plate.SLDPRT"), 1, 0, "", 0, 0)
        Return sw
    End Function

    <Fact>
    Public Sub GetSldWorksObjectPicksFromTheListByTheFourFlagCombinations()
        Dim busy30 = Instance("30.1.0", True), empty28 = Instance("28.0.0"), empty30 = Instance("30.0.0")
        Dim list As New List(Of Object) From {busy30, empty28, empty30}
        Dim con As New SwConnection
        Dim result As SwConnection.Result_SldWorksObject_e

        ' With version 30 and every flag False, the first instance in the list is returned and
        ' result is Succes.
        Assert.Same(busy30, con.GetSldWorksObject1(list, 30, False, False, False, result))
        Assert.Equal(SwConnection.Result_SldWorksObject_e.Succes, result)
        ' Setting the second flag returns empty28, the first instance with no document, even
        ' though its version is not 30.
        Assert.Same(empty28, con.GetSldWorksObject1(list, 30, False, True, False))
        ' Setting the first flag limits the choice to version 30, and busy30 is first.
        Assert.Same(busy30, con.GetSldWorksObject1(list, 30, True, False, False))
        ' -1 is the latest version: any instance; a version matches only as a whole number.
        Assert.Same(busy30, con.GetSldWorksObject1(list, -1, True, False, False))
        ' 3 matches no instance, although "30.1.0" starts with 3.
        Assert.Null(con.GetSldWorksObject1(list, 3, True, False, False))
        empty30.Visible = False
        ' With all three flags set, empty30 is the version-30 instance with no document, and it is
        ' made visible.
        Assert.Same(empty30, con.GetSldWorksObject1(list, 30, True, True, True))
        Assert.True(empty30.Visible)
    End Sub

    <Fact>
    Public Sub GetSldWorksObjectFallsBackToTheRunningObjectTable()
        Dim result As SwConnection.Result_SldWorksObject_e
        Dim errors As Exception = Nothing
        ' No instance of version 29 in the list; there is no ROT here.
        Dim sw = New SwConnection().GetSldWorksObject1(New List(Of Object) From {Instance("30.1.0")}, 29, True, False, True, result, errors)
        ' When neither the list nor a lookup gives an instance, Nothing is returned and the
        ' exception comes back through errors.
        Assert.Null(sw)
        Assert.Equal(SwConnection.Result_SldWorksObject_e.ErrorOccured, result)
        Assert.NotNull(errors)
    End Sub

    <Fact>
    Public Sub CreateSldWorksObjectFindsNoInstalledVersion()
        Dim con As New SwConnection
        Dim result As SwConnection.Result_SldWorksObject_e
        Dim errors As Exception = Nothing
        ' With no installed version 2022, the result is RequestedVersionNotFound, and errors stays
        ' Nothing because nothing failed.
        Assert.Null(con.CreateSldWorksObject1(New List(Of Object), 1, 2022, True, False, False, result, errors))
        Assert.Equal(SwConnection.Result_SldWorksObject_e.RequestedVersionNotFound, result)
        Assert.Null(errors)

        ' Asking for the latest version, -1, with no versions installed gives the same outcome.
        Assert.Null(con.CreateSldWorksObject1(New List(Of Object), 1, -1, True, False, True, result, errors))
        Assert.Equal(SwConnection.Result_SldWorksObject_e.RequestedVersionNotFound, result)
        Assert.Null(errors)
    End Sub

End Class
