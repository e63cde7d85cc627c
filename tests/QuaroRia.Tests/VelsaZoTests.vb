
''' <summary>
''' Checks the custom controls, list and tree sorters, and list items in isolation, without the main
''' window. Protected handlers and non-public members are reached through reflection, by the two
''' shared helpers. The status-label test pumps the message loop itself so that the label's timer
''' can fire on the test thread. Each test builds its own control, so the tests share no state.
''' </summary>
Public Class VelsaZoTests

    ''' <summary>
    ''' OnMouseWheel is protected, so it is invoked by name; the last MouseEventArgs argument is the
    ''' wheel delta, and 120 or -120 is passed here.
    ''' </summary>
    Private Shared Sub Wheel(ctl As BRATETOR_NumericUpDown, delta As Integer)
        GetType(BRATETOR_NumericUpDown).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(ctl, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, delta)})
    End Sub

    <Fact>
    Public Sub MouseWheelStepsByIncrementAndClampsToRange()
        ' Traced: 5+3=8, then 8+3=11 is clamped to Maximum 10; four steps down go 7, 4, 1, then -2
        ' clamped to Minimum 0.
        Dim ctl As New BRATETOR_NumericUpDown With {.Minimum = 0, .Maximum = 10, .Value = 5, .MouseWheelIncrement = 3}
        Wheel(ctl, 120)
        Assert.Equal(8D, ctl.Value)
        Wheel(ctl, 120)
        Assert.Equal(10D, ctl.Value)
        Wheel(ctl, -120) : Wheel(ctl, -120) : Wheel(ctl, -120) : Wheel(ctl, -120)
        Assert.Equal(0D, ctl.Value)
    End Sub

    ''' <summary>
    ''' The timer is read through the non-public StatusTimer property so that its Enabled and
    ''' Interval can be asserted.
    ''' </summary>
    Private Shared Function StatusTimer(lbl As StatusLabel) As Timer
        Return GetType(StatusLabel).GetProperty("StatusTimer", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(lbl)
    End Function

    <Fact>
    Public Sub StatusTextResetsToReadyAfterItsInterval()
        Dim lbl As New StatusLabel
        lbl.SetStatusText("Copying", StatusLabel.Interval_e.milliseconds_500)
        Assert.Equal("Copying", lbl.Text)
        Assert.Equal(Color.LightSkyBlue, lbl.BackColor)
        Dim sw = Stopwatch.StartNew()
        ' DoEvents lets the Windows Forms timer's Tick run on this thread; the 5000 ms cap makes a
        ' label that never resets fail the assert below instead of hanging.
        While lbl.Text <> "Ready" AndAlso sw.ElapsedMilliseconds < 5000
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Assert.Equal("Ready", lbl.Text)
        ' At least 400 ms must pass, under the 500 requested, so an immediate reset fails the
        ' test.
        Assert.True(sw.ElapsedMilliseconds >= 400)
        Assert.False(StatusTimer(lbl).Enabled)
    End Sub

    <Fact>
    Public Sub StatusIntervalsNamedAfterTheirTimes()
        Dim lbl As New StatusLabel
        ' Each call restarts the same timer with the interval its enum value names: Normal is 3000
        ' ms and Error is 5000 ms.
        lbl.SetStatusText("a", StatusLabel.Interval_e.Normal)
        Assert.True(StatusTimer(lbl).Enabled)
        Assert.Equal(3000, StatusTimer(lbl).Interval)
        lbl.SetStatusText("b", StatusLabel.Interval_e.Error)
        Assert.Equal(5000, StatusTimer(lbl).Interval)
        lbl.SetStatusText("10 s", StatusLabel.Interval_e.milliseconds_10000)
        Assert.True(StatusTimer(lbl).Enabled)
        Assert.Equal(10000, StatusTimer(lbl).Interval)
        ' Progress is fixed: the text stays and the running countdown stops.
        lbl.SetStatusText("c", StatusLabel.Interval_e.Progress)
        Assert.False(StatusTimer(lbl).Enabled)
        Assert.Equal("c", lbl.Text)
    End Sub

    <Fact>
    Public Sub TreeNodesSortPartAssemblyDrawingThenByText()
        Dim tv As New TreeView With {.TreeViewNodeSorter = New TreeNodeComparer}
        ' The input is out of order; Extension keeps the dot, for example ".SLDPRT", as
        ' IO.Path.GetExtension returns it.
        For Each n In {"b.SLDDRW", "z.SLDASM", "b.SLDPRT", "a.SLDPRT"}
            tv.Nodes.Add(New NV_TreeNode With {.Text = n, .Extension = IO.Path.GetExtension(n)})
        Next
        tv.Sort()
        ' Parts come before assemblies and assemblies before drawings; within one extension, the
        ' text decides, so "a" precedes "b".
        Assert.Equal({"a.SLDPRT", "b.SLDPRT", "z.SLDASM", "b.SLDDRW"}, tv.Nodes.Cast(Of TreeNode).Select(Function(t) t.Text).ToArray())
    End Sub

    <Fact>
    Public Sub ListItemsSortLikeTreeNodes()
        Dim lv As New ListView
        For Each n In {"Top.SLDDRW", "Top.SLDASM", "Plate.SLDPRT", "Bolt.SLDPRT"}
            lv.Items.Add(New NV_ListviewItem With {.Text = n, .Extension = IO.Path.GetExtension(n)})
        Next
        ' The list view gets its handle before the sorter is assigned and Sort runs.
        lv.CreateControl()
        lv.ListViewItemSorter = New ListviewComparer
        lv.Sort()
        Assert.Equal({"Bolt.SLDPRT", "Plate.SLDPRT", "Top.SLDASM", "Top.SLDDRW"}, lv.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
    End Sub

    <Fact>
    Public Sub SettingsNodesSortByNameAndPageSettingsComparesEqual()
        Dim c As New TreeNodeComparer_Settings
        Assert.True(c.Compare(New NV_TreeNode_Settings With {.Name = "a"}, New NV_TreeNode_Settings With {.Name = "b"}) < 0)
        ' "Page Settings" compares equal to any other name here, while ordinary names order by
        ' text.
        Assert.Equal(0, c.Compare(New NV_TreeNode_Settings With {.Name = "Page Settings"}, New NV_TreeNode_Settings With {.Name = "b"}))
    End Sub

    <Fact>
    Public Sub PropertyItemIconFollowsType()
        Dim item As New NV_ListviewItem_Property
        Dim icons = {NV_ListviewItem_Property.PropertyType_e.Custom, NV_ListviewItem_Property.PropertyType_e.ConfigurationSpecific,
                     NV_ListviewItem_Property.PropertyType_e.SystemCustom, NV_ListviewItem_Property.PropertyType_e.SystemConfigurationSpecific}.
                    Select(Function(t)
                               item.PropertyType = t
                               Return item.ImageIndex
                           End Function).ToArray()
        ' One item is reused, and ImageIndex is read after each type change; both system types
        ' share index 2.
        Assert.Equal({0, 1, 2, 2}, icons)
    End Sub

    <Fact>
    Public Sub VersionItemShowsItsTextAndNeedsANumber()
        Dim item As New SolidWorksVersionComboBoxItem("SOLIDWORKS 2022", "2022")
        Assert.Equal("SOLIDWORKS 2022", item.ToString())
        Assert.Equal(String.Empty, New SolidWorksVersionComboBoxItem(Nothing, "1").ToString())
        ' A null display text shows as an empty string, and a version number that is not numeric
        ' throws InvalidCastException.
        Assert.Throws(Of InvalidCastException)(Function() New SolidWorksVersionComboBoxItem("x", "abc"))
    End Sub

End Class
