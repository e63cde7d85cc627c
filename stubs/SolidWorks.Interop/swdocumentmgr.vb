' Stand-in for the CAD system's document manager interop library. It replaces the real library so
' that the project's code builds and runs here. A stand-in document is an XML file with the CAD
' file extension (.SLDPRT, .SLDASM, .SLDDRW):
'
'   <SwDoc ActiveConfiguration="Default" ActiveSheet="Sheet1">
'     <Property Name="Description" Value="Bracket" Text="Bracket"/>
'     <Configuration Name="Default" Description="" Comment="" Parent="">
'       <Property Name="PartNo" Value="100-1" Text="100-1"/>
'       <Reference Path="C:\Old\Bolt.SLDPRT" Configuration="M8" Quantity="0" Result="0"/>
'     </Configuration>
'     <Sheet Name="Sheet1"/>
'     <ExternalReference Path="C:\Old\Bracket.SLDASM"/>
'   </SwDoc>
'
' Value is the evaluated value of a property, Text the text as typed (defaults to Value). No
' licence is checked and the documents hold no preview image.

Namespace SolidWorks.Interop.swdocumentmgr

    Public Enum SwDmDocumentType
        swDmDocumentUnknown = 0
        swDmDocumentPart = 1
        swDmDocumentAssembly = 2
        swDmDocumentDrawing = 3
    End Enum

    Public Enum SwDmDocumentOpenError
        swDmDocumentOpenErrorNone = 0
        swDmDocumentOpenErrorFail = 1
        swDmDocumentOpenErrorFileNotFound = 2
    End Enum

    Public Enum SwDmPreviewError
        swDmPreviewErrorNone = 0
        swDmPreviewErrorNoPreview = 1
    End Enum

    ''' <summary>Entry point, created with CreateObject("SwDocumentMgr.SwDMClassFactory").</summary>
    <System.Runtime.InteropServices.ProgId("SwDocumentMgr.SwDMClassFactory")>
    Public Class SwDMClassFactory

        Public Sub New()
        End Sub

        ''' <summary>Any licence key is accepted.</summary>
        Public Function GetApplication(licenseKey As String) As SwDMApplication
            Return New SwDMApplication()
        End Function

    End Class

    Public Class SwDMApplication

        Friend Sub New()
        End Sub

        ''' <summary>
        ''' Reads the stand-in document at path. Nothing, with errors set, when the file is missing
        ''' (FileNotFound) or is not a stand-in document (Fail). Type and openReadOnly are not used.
        ''' </summary>
        Public Function GetDocument(path As String, type As SwDmDocumentType, openReadOnly As Boolean,
                                    ByRef errors As SwDmDocumentOpenError) As SwDMDocument20
            errors = SwDmDocumentOpenError.swDmDocumentOpenErrorNone
            If String.IsNullOrEmpty(path) OrElse Not File.Exists(path) Then
                errors = SwDmDocumentOpenError.swDmDocumentOpenErrorFileNotFound
                Return Nothing
            End If
            Dim root As XElement
            Try
                Using stream As New FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                    root = XDocument.Load(stream).Root
                End Using
            Catch ex As Exception
                root = Nothing
            End Try
            If root Is Nothing OrElse root.Name.LocalName <> "SwDoc" Then
                errors = SwDmDocumentOpenError.swDmDocumentOpenErrorFail
                Return Nothing
            End If
            Return New SwDMDocument20(root)
        End Function

        Public Function GetSearchOptionObject() As SwDMSearchOption
            Return New SwDMSearchOption()
        End Function

    End Class

    ''' <summary>How external references are searched; the stand-in has no settings.</summary>
    Public Class SwDMSearchOption

        Friend Sub New()
        End Sub

    End Class

    ''' <summary>An opened document (also known as SwDMDocument20).</summary>
    Public Class SwDMDocument18

        Private ReadOnly _root As XElement

        Friend Sub New(root As XElement)
            _root = root
        End Sub

        ''' <summary>
        ''' The document's own properties: names, types ("Text"), evaluated values and texts, each
        ''' a String(); all Nothing when there are none.
        ''' </summary>
        Public Sub GetAllCustomPropertyNamesAndValues(ByRef names As Object, ByRef types As Object,
                                                      ByRef values As Object, ByRef texts As Object)
            DocumentXml.ReadProperties(_root, names, types, values, texts)
        End Sub

        Public ReadOnly Property ConfigurationManager As SwDMConfigurationMgr
            Get
                Return New SwDMConfigurationMgr(_root)
            End Get
        End Property

        ''' <summary>The ExternalReference paths as a String(), or Nothing when none; filenames gets the same.</summary>
        Public Function GetAllExternalReferences2(searchOption As SwDMSearchOption, ByRef filenames As Object) As Object
            filenames = ExternalReferences()
            Return filenames
        End Function

        ''' <summary>
        ''' The ExternalReference paths as a String(), or Nothing when none. The three outputs are
        ''' not modelled and are set to Nothing.
        ''' </summary>
        Public Function GetAllExternalReferences4(searchOption As SwDMSearchOption, ByRef output1 As Object,
                                                  ByRef output2 As Object, ByRef output3 As Object) As Object
            output1 = Nothing
            output2 = Nothing
            output3 = Nothing
            Return ExternalReferences()
        End Function

        Private Function ExternalReferences() As String()
            Dim paths As String() = _root.Elements("ExternalReference").Select(Function(e) DocumentXml.Attr(e, "Path")).ToArray()
            If paths.Length = 0 Then Return Nothing
            Return paths
        End Function

        ''' <summary>The sheets as an Object() of SwDMSheet3, or Nothing when none.</summary>
        Public Function GetSheets() As Object
            Dim sheets As Object() = _root.Elements("Sheet").Select(Function(e) CObj(New SwDMSheet3(DocumentXml.Attr(e, "Name")))).ToArray()
            If sheets.Length = 0 Then Return Nothing
            Return sheets
        End Function

        ''' <summary>The ActiveSheet attribute, else the first sheet's name, else Nothing.</summary>
        Public Function GetActiveSheetName() As String
            Dim active As XAttribute = _root.Attribute("ActiveSheet")
            If active IsNot Nothing Then Return active.Value
            Dim first As XElement = _root.Element("Sheet")
            If first Is Nothing Then Return Nothing
            Return DocumentXml.Attr(first, "Name")
        End Function

        ''' <summary>Nothing to release: the file was read whole when opened.</summary>
        Public Sub CloseDoc()
        End Sub

    End Class

    Public Class SwDMDocument20
        Inherits SwDMDocument18

        Friend Sub New(root As XElement)
            MyBase.New(root)
        End Sub

    End Class

    Public Class SwDMConfigurationMgr

        Private ReadOnly _root As XElement

        Friend Sub New(root As XElement)
            _root = root
        End Sub

        Public Function GetConfigurationCount() As Integer
            Return _root.Elements("Configuration").Count()
        End Function

        ''' <summary>The configuration names in file order (an empty array when none).</summary>
        Public Function GetConfigurationNames() As String()
            Return _root.Elements("Configuration").Select(Function(e) DocumentXml.Attr(e, "Name")).ToArray()
        End Function

        ''' <summary>The ActiveConfiguration attribute, else the first configuration's name, else "".</summary>
        Public Function GetActiveConfigurationName() As String
            Dim active As XAttribute = _root.Attribute("ActiveConfiguration")
            If active IsNot Nothing Then Return active.Value
            Dim first As XElement = _root.Element("Configuration")
            If first Is Nothing Then Return String.Empty
            Return DocumentXml.Attr(first, "Name")
        End Function

        ''' <summary>The configuration of that name (any case), or Nothing.</summary>
        Public Function GetConfigurationByName(name As String) As SwDMConfiguration14
            Dim element As XElement = _root.Elements("Configuration").FirstOrDefault(
                Function(e) String.Equals(DocumentXml.Attr(e, "Name"), name, StringComparison.OrdinalIgnoreCase))
            If element Is Nothing Then Return Nothing
            Return New SwDMConfiguration14(element)
        End Function

    End Class

    Public Class SwDMConfiguration14

        Private ReadOnly _element As XElement

        Friend Sub New(element As XElement)
            _element = element
        End Sub

        Public ReadOnly Property Description As String
            Get
                Return DocumentXml.Attr(_element, "Description")
            End Get
        End Property

        Public ReadOnly Property Comment As String
            Get
                Return DocumentXml.Attr(_element, "Comment")
            End Get
        End Property

        Public Function GetParentConfigurationName() As String
            Return DocumentXml.Attr(_element, "Parent")
        End Function

        ''' <summary>The configuration's properties, as for the document.</summary>
        Public Sub GetAllCustomPropertyNamesAndValues(ByRef names As Object, ByRef types As Object,
                                                      ByRef values As Object, ByRef texts As Object)
            DocumentXml.ReadProperties(_element, names, types, values, texts)
        End Sub

        ''' <summary>
        ''' One entry per Reference element: paths and configurations as String(), quantities and
        ''' results as Integer() (a missing or non-numeric attribute counts 0); all Nothing when the
        ''' configuration has no references.
        ''' </summary>
        Public Sub GetReferencesInformation2(ByRef paths As Object, ByRef configurations As Object,
                                             ByRef quantities As Object, ByRef results As Object)
            Dim refs As XElement() = _element.Elements("Reference").ToArray()
            If refs.Length = 0 Then
                paths = Nothing : configurations = Nothing : quantities = Nothing : results = Nothing
                Return
            End If
            paths = refs.Select(Function(e) DocumentXml.Attr(e, "Path")).ToArray()
            configurations = refs.Select(Function(e) DocumentXml.Attr(e, "Configuration")).ToArray()
            quantities = refs.Select(Function(e) DocumentXml.IntAttr(e, "Quantity")).ToArray()
            results = refs.Select(Function(e) DocumentXml.IntAttr(e, "Result")).ToArray()
        End Sub

        ''' <summary>Always Nothing with swDmPreviewErrorNoPreview: the documents hold no preview.</summary>
        Public Function GetPreviewPNGBitmap(ByRef [error] As SwDmPreviewError) As Object
            [error] = SwDmPreviewError.swDmPreviewErrorNoPreview
            Return Nothing
        End Function

    End Class

    Public Class SwDMSheet3

        Friend Sub New(name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String

        ''' <summary>Always Nothing with swDmPreviewErrorNoPreview: the documents hold no preview.</summary>
        Public Function GetPreviewPNGBitmap(ByRef [error] As SwDmPreviewError) As Object
            [error] = SwDmPreviewError.swDmPreviewErrorNoPreview
            Return Nothing
        End Function

    End Class

    ''' <summary>Reading helpers for the stand-in document XML.</summary>
    Friend Module DocumentXml

        ''' <summary>The attribute's value, or "" when it is absent.</summary>
        Friend Function Attr(element As XElement, name As String) As String
            Dim a As XAttribute = element.Attribute(name)
            If a Is Nothing Then Return String.Empty
            Return a.Value
        End Function

        Friend Function IntAttr(element As XElement, name As String) As Integer
            Dim value As Integer
            Integer.TryParse(Attr(element, name), value)
            Return value
        End Function

        ''' <summary>The Property children of owner as four parallel String() arrays, or all Nothing.</summary>
        Friend Sub ReadProperties(owner As XElement, ByRef names As Object, ByRef types As Object,
                                  ByRef values As Object, ByRef texts As Object)
            Dim props As XElement() = owner.Elements("Property").ToArray()
            If props.Length = 0 Then
                names = Nothing : types = Nothing : values = Nothing : texts = Nothing
                Return
            End If
            names = props.Select(Function(p) Attr(p, "Name")).ToArray()
            types = props.Select(Function(p) "Text").ToArray()
            values = props.Select(Function(p) Attr(p, "Value")).ToArray()
            texts = props.Select(Function(p) If(p.Attribute("Text") Is Nothing, Attr(p, "Value"), p.Attribute("Text").Value)).ToArray()
        End Sub

    End Module

End Namespace
