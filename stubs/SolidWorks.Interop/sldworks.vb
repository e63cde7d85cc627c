' Stand-in for the CAD system's interop library (the application and its documents). It replaces
' the real library so that the project's code builds and runs here. An instance is created in code
' (New SldWorks(revision)) in place of one found running; it only keeps a list of "open" files.

Namespace SolidWorks.Interop.sldworks

    ''' <summary>A running application instance.</summary>
    Public Class SldWorks

        Private ReadOnly _revision As String
        Private ReadOnly _documents As New List(Of ModelDoc2)
        Private _activeDoc As ModelDoc2

        ''' <param name="revision">Revision number the instance reports, e.g. "30.1.0" (version 2022).</param>
        Public Sub New(revision As String)
            _revision = revision
        End Sub

        Public Property Visible As Boolean = True
        Public Property FrameState As Integer = swWindowState_e.swWindowNormal
        Public Property FrameHeight As Integer
        Public Property FrameWidth As Integer

        ''' <summary>Revision as given to the constructor; build and branch are empty.</summary>
        Public Sub GetBuildNumbers2(ByRef revision As String, ByRef build As String, ByRef branch As String)
            revision = _revision
            build = String.Empty
            branch = String.Empty
        End Sub

        Public Function GetDocumentCount() As Integer
            Return _documents.Count
        End Function

        ''' <summary>The open documents as an Object() of ModelDoc2, or Nothing when none is open.</summary>
        Public Function GetDocuments() As Object
            If _documents.Count = 0 Then Return Nothing
            Return _documents.Cast(Of Object)().ToArray()
        End Function

        ''' <summary>The document opened last, or Nothing.</summary>
        Public ReadOnly Property ActiveDoc As ModelDoc2
            Get
                Return _activeDoc
            End Get
        End Property

        ''' <summary>
        ''' Opens an existing file: an AssemblyDoc for .SLDASM, else a ModelDoc2; visible and made
        ''' active. A file already open (same path, any case) is returned again without a look at
        ''' the disk. A missing file gives Nothing and errors = swFileNotFoundError. Type, options
        ''' and configuration are not used.
        ''' </summary>
        Public Function OpenDoc6(fileName As String, type As Integer, options As Integer, configuration As String,
                                 ByRef errors As Integer, ByRef warnings As Integer) As ModelDoc2
            errors = 0
            warnings = 0
            Dim doc As ModelDoc2 = _documents.FirstOrDefault(
                Function(d) String.Equals(d.GetPathName(), fileName, StringComparison.OrdinalIgnoreCase))
            If doc Is Nothing Then
                If String.IsNullOrEmpty(fileName) OrElse Not File.Exists(fileName) Then
                    errors = swFileLoadError_e.swFileNotFoundError
                    Return Nothing
                End If
                If String.Equals(Path.GetExtension(fileName), ".SLDASM", StringComparison.OrdinalIgnoreCase) Then
                    doc = New AssemblyDoc(fileName)
                Else
                    doc = New ModelDoc2(fileName)
                End If
                _documents.Add(doc)
            End If
            doc.Visible = True
            _activeDoc = doc
            Return doc
        End Function

    End Class

    ''' <summary>An open document.</summary>
    Public Class ModelDoc2

        Private ReadOnly _path As String

        Friend Sub New(path As String)
            _path = path
        End Sub

        Public Property Visible As Boolean

        ''' <summary>The path the document was opened with.</summary>
        Public Function GetPathName() As String
            Return _path
        End Function

    End Class

    ''' <summary>An open assembly.</summary>
    Public Class AssemblyDoc
        Inherits ModelDoc2

        Private ReadOnly _components As New List(Of Component2)

        Friend Sub New(path As String)
            MyBase.New(path)
        End Sub

        ''' <summary>
        ''' Adds the file compName (a file name) from the assembly's folder as a component and
        ''' returns it; Nothing when that file does not exist. The other arguments are not used.
        ''' </summary>
        Public Function AddComponent5(compName As String, configOption As Integer, configName As String,
                                      useConfigForPartRefs As Boolean, newConfigName As String,
                                      x As Double, y As Double, z As Double) As Component2
            If String.IsNullOrEmpty(compName) Then Return Nothing
            Dim componentPath As String = Path.GetDirectoryName(GetPathName()) & "\" & compName
            If Not File.Exists(componentPath) Then Return Nothing
            Dim component As New Component2(componentPath)
            _components.Add(component)
            Return component
        End Function

    End Class

    ''' <summary>A component of an assembly.</summary>
    Public Class Component2

        Private ReadOnly _path As String

        Friend Sub New(path As String)
            _path = path
        End Sub

        Public Function GetPathName() As String
            Return _path
        End Function

    End Class

End Namespace
