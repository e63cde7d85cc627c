''' <summary>
''' The stand-in documents of stubs/samples, and stand-in documents a test writes for itself.
''' </summary>
Public Module Samples

    Public ReadOnly Folder As String = FindSamples()

    Private Function FindSamples() As String
        Dim dir As New IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not IO.Directory.Exists(IO.Path.Combine(dir.FullName, "stubs", "samples"))
            dir = dir.Parent
        End While
        Return IO.Path.Combine(dir.FullName, "stubs", "samples")
    End Function

    ''' <summary>Path of a sample as the program builds it: folder &amp; "\" &amp; file name.</summary>
    Public Function Sample(fileName As String) As String
        Return Folder & "\" & fileName
    End Function

    ''' <summary>A new empty folder under the temp folder.</summary>
    Public Function NewFolder() As String
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "QuaroRiaTests", Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Return dir
    End Function

    Public Function WriteDoc(folder As String, fileName As String, xml As XElement) As String
        Dim path As String = folder & "\" & fileName
        xml.Save(path)
        Return path
    End Function

End Module
