<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's main window the way a user does: its start page, its panels' events and
''' its modal dialogs.
''' </summary>
Public Module Viewer

    ''' <summary>The program's main window on a start page of its own, shown.</summary>
    Friend Function ShowViewer(startPage As XElement) As frmNV
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Dim nv As frmNV = Global.QuaroRia.My.MyProject.Forms.frmNV
        nv.PathSettingsFile = NewFolder() & "\StartPage.xml"
        IO.File.WriteAllText(nv.PathSettingsFile, startPage.ToString())
        nv.swAppMain = Nothing
        nv.lstSldWorksInNV.Clear()
        nv.txtSearch.Text = String.Empty
        nv.optAllItems.Checked = True
        If Not nv.Visible Then nv.Show()
        nv.LoadActivePage(True, Nothing, True)
        Application.DoEvents()
        Return nv
    End Function

    Friend Function Panels(nv As frmNV) As List(Of UserControlViewerPanel)
        Return nv.flpMain.Controls.OfType(Of UserControlViewerPanel).ToList()
    End Function

    Friend Function Panel(nv As frmNV, fileName As String) As UserControlViewerPanel
        Return Panels(nv).Single(Function(vp) vp.FileName = fileName)
    End Function

    ''' <summary>Raises a control's event through its protected On... method.</summary>
    Friend Sub Raise(ctl As Control, onMethod As String, e As EventArgs)
        GetType(Control).GetMethod(onMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, {e})
    End Sub

    Friend Function Mouse(button As MouseButtons) As MouseEventArgs
        Return New MouseEventArgs(button, 1, 10, 10, 0)
    End Function

    Friend Sub Click(vp As UserControlViewerPanel, button As MouseButtons)
        vp.imgMain_MouseDown(vp.imgMain, Mouse(button))
        vp.imgMain_MouseUp(vp.imgMain, Mouse(button))
    End Sub

    ''' <summary>Acts once on the next shown form that matches, e.g. a modal dialog.</summary>
    Private Sub WhenShown(match As Func(Of Form, Boolean), act As Action(Of Form))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso match(x))
                                   If f Is Nothing Then Exit Sub
                                   timer.Stop()
                                   act(f)
                               End Sub
        timer.Start()
    End Sub

    Friend LastAnswered As Form

    ''' <summary>Presses the named button of the next shown dialog of that type.</summary>
    Friend Sub Answer(dialogType As Type, buttonName As String)
        WhenShown(Function(f) dialogType.IsInstanceOfType(f),
                  Sub(f)
                      LastAnswered = f
                      DirectCast(f.Controls.Find(buttonName, True).Single(), Button).PerformClick()
                  End Sub)
    End Sub

    ''' <summary>Chooses a folder in the next folder browser (Mono's: a form holding its dialog as owner).</summary>
    Friend Sub AnswerFolderBrowser(selectedPath As String)
        WhenShown(Function(f) f.GetType().Name = "DialogForm",
                  Sub(f)
                      Dim fbd As FolderBrowserDialog = f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                      fbd.SelectedPath = selectedPath
                      f.Controls.OfType(Of Button).Single(Function(b) b.Text = "OK").PerformClick()
                  End Sub)
    End Sub

    Friend Sub WaitFor(condition As Func(Of Boolean))
        Dim sw = Stopwatch.StartNew()
        While Not condition() AndAlso sw.ElapsedMilliseconds < 10000
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

End Module
