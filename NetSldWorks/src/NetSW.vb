Imports System.IO
Imports NetImaging
Imports SolidWorks.Interop.swdocumentmgr
Imports System.Windows

Public Class NetSW

    Public xItemVersion As Integer = 1

    Public Function Get_xItems(ByVal lstPath As List(Of String), ByVal GetReferences As Boolean) As List(Of XElement)
        Try
            Dim lstPath_updated As New List(Of String)
            Dim xItems As New List(Of XElement)

            For Each path In lstPath
                Try
                    If lstPath_updated.Contains(path, StringComparer.OrdinalIgnoreCase) = False Then
                        lstPath_updated.Add(path)
                    End If

                    Recursive_Get_xItems(lstPath_updated, path, xItems, Nothing, GetReferences)

                Catch ex As Exception

                End Try
            Next
            Return xItems
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Sub Recursive_Get_xItems(ByVal lstPathResult As List(Of String),
                                    ByVal Path As String,
                                    xItems As List(Of XElement),
                                    swDocMgr As SwDMApplication,
                                    GetReferences As Boolean)
        Try
            ' A file already in xItems is skipped, compared on the full path case-insensitively.
            If xItems.Where(Function(f) UCase(f.@L & "\" & f.@F & f.@E) = UCase(Path)).Any = False Then

                Dim xItem As XElement = Nothing

                If xItem Is Nothing Then

                    '*** Open SolidWorks File using Document Manager API
                    Dim swDocMgr_Doc As SwDMDocument20 = Nothing
                    Dim swDocMgr_Doc_ConfigMgr As SwDMConfigurationMgr = Nothing
                    Dim swDocMgr_Doc_ConfigMgr_Config As SwDMConfiguration14 = Nothing
                    Dim swDocMgr_Doc_ConfigMgr_Config_strArr As String() = Nothing
                    Dim errors As SwDmDocumentOpenError = Nothing
                    Dim docType As SwDmDocumentType = Nothing

                    Dim arrReferences As Object = Nothing
                    Dim arrConfigurations As Object = Nothing
                    Dim arrRefQuantity As Object = Nothing
                    Dim varResult As Object = Nothing

                    Dim arrCustomPropName As Object = Nothing
                    Dim arrCustomPropType As Object = Nothing
                    Dim arrCustomPropValue As Object = Nothing
                    Dim arrCustomPropValueResolved As Object = Nothing

                    ' Any other extension leaves docType at its default of zero.
                    Select Case UCase(IO.Path.GetExtension(Path))

                        Case ".SLDPRT"
                            docType = SwDmDocumentType.swDmDocumentPart

                        Case ".SLDASM"
                            docType = SwDmDocumentType.swDmDocumentAssembly

                        Case ".SLDDRW"
                            docType = SwDmDocumentType.swDmDocumentDrawing

                    End Select

                    ' One Document Manager instance is created on the first call and passed down
                    ' through the recursion.
                    If swDocMgr Is Nothing Then swDocMgr = GetSwDocumentManagerObject()
                    ' The third argument True asks for a read-only open.
                    swDocMgr_Doc = swDocMgr.GetDocument(Path, docType, True, errors)

                    'Read File
                    xItem = New XElement(<I VER=<%= xItemVersion %> L=<%= IO.Path.GetDirectoryName(Path) %> F=<%= IO.Path.GetFileNameWithoutExtension(Path) %> E=<%= IO.Path.GetExtension(Path) %> TS=<%= My.Computer.FileSystem.GetFileInfo(Path).LastWriteTimeUtc.ToString("dd-MM-yyyy_HH:mm:ss") %>>
                                             <CP>
                                                 <PS></PS>
                                             </CP>
                                         </I>)

                    ' If the document could not be opened, the item keeps only its file attributes
                    ' and an empty PS.
                    If swDocMgr_Doc Is Nothing = False Then

                        'Extract Properties
                        Try
                            swDocMgr_Doc.GetAllCustomPropertyNamesAndValues(arrCustomPropName, arrCustomPropType, arrCustomPropValueResolved, arrCustomPropValue)

                            If arrCustomPropName Is Nothing = False And arrCustomPropValueResolved Is Nothing = False Then

                                For intI As Integer = 0 To UBound(arrCustomPropName)
                                    Dim str_PropertyName As String = String.Empty
                                    Dim str_PropertyValue As String = String.Empty
                                    Dim str_PropertyValueResolved As String = String.Empty

                                    str_PropertyName = arrCustomPropName(intI)

                                    ' V takes the entry from the third output array unless it is
                                    ' empty, falling back to the fourth. EV always takes the
                                    ' fourth.
                                    If arrCustomPropValueResolved(intI) = String.Empty Then : str_PropertyValue = arrCustomPropValue(intI) : Else : str_PropertyValue = arrCustomPropValueResolved(intI) : End If
                                    str_PropertyValueResolved = arrCustomPropValue(intI)

                                    Dim xITM_PS As XElement = xItem.<CP>.<PS>.FirstOrDefault

                                    xITM_PS.Add(<P N=<%= str_PropertyName %> V=<%= str_PropertyValue %> EV=<%= str_PropertyValueResolved %>></P>)
                                Next

                            End If
                        Catch ex As Exception

                        End Try

                        ' Configurations are read for parts and assemblies only; drawings get no
                        ' CS.
                        If docType <> SwDmDocumentType.swDmDocumentDrawing Then

                            'Get Configurations
                            Dim strActiveConfig As String = String.Empty

                            swDocMgr_Doc_ConfigMgr = swDocMgr_Doc.ConfigurationManager

                            ' With no configurations, CS stays empty and no configuration is
                            ' marked active.
                            If swDocMgr_Doc_ConfigMgr.GetConfigurationCount > 0 Then
                                swDocMgr_Doc_ConfigMgr_Config_strArr = swDocMgr_Doc_ConfigMgr.GetConfigurationNames()
                                strActiveConfig = swDocMgr_Doc_ConfigMgr.GetActiveConfigurationName()
                            End If

                            xItem.Add(<CS></CS>)

                            'Enumerate through SW Configurations
                            If swDocMgr_Doc_ConfigMgr_Config_strArr Is Nothing = False Then
                                For Each ConfigName In swDocMgr_Doc_ConfigMgr_Config_strArr
                                    Try
                                        swDocMgr_Doc_ConfigMgr_Config = swDocMgr_Doc_ConfigMgr.GetConfigurationByName(ConfigName)

                                        'Create New Configuration XElement
                                        Dim xItem_ConfigTree As XElement = <C N=<%= ConfigName %> D=<%= swDocMgr_Doc_ConfigMgr_Config.Description %> CM=<%= swDocMgr_Doc_ConfigMgr_Config.Comment %> PA=<%= swDocMgr_Doc_ConfigMgr_Config.GetParentConfigurationName %> A=<%= If(ConfigName = strActiveConfig, 1, 0) %>></C>

                                        xItem.<CS>.FirstOrDefault.Add(xItem_ConfigTree)

                                        'Add Reference Tree to Configuration
                                        xItem_ConfigTree.Add(<RS></RS>)

                                        'Add Properties
                                        swDocMgr_Doc_ConfigMgr_Config.GetAllCustomPropertyNamesAndValues(arrCustomPropName, arrCustomPropType, arrCustomPropValue, arrCustomPropValueResolved)

                                        xItem_ConfigTree.Add(<PS></PS>)

                                        If arrCustomPropName Is Nothing = False And arrCustomPropValue Is Nothing = False Then

                                            For intI As Integer = 0 To UBound(arrCustomPropName)
                                                Dim str_PropertyName As String = String.Empty
                                                Dim str_PropertyValue As String = String.Empty
                                                Dim str_PropertyValueResolved As String = String.Empty

                                                str_PropertyName = arrCustomPropName(intI)

                                                ' Here V prefers the fourth output array of the
                                                ' configuration call and falls back to the third. EV
                                                ' always takes the third.
                                                If arrCustomPropValueResolved(intI) = String.Empty Then : str_PropertyValue = arrCustomPropValue(intI) : Else : str_PropertyValue = arrCustomPropValueResolved(intI) : End If
                                                str_PropertyValueResolved = arrCustomPropValue(intI)

                                                Dim xITM_PS As XElement = xItem_ConfigTree.<PS>.FirstOrDefault

                                                xITM_PS.Add(<P N=<%= str_PropertyName %> V=<%= str_PropertyValue %> EV=<%= str_PropertyValueResolved %>></P>)
                                            Next

                                        End If

                                        '-------------------------------------------------------------------

                                        If docType = SwDmDocumentType.swDmDocumentPart Then

                                        ElseIf docType = SwDmDocumentType.swDmDocumentAssembly Then

                                            ' The four output arrays are parallel: index i in each
                                            ' describes the same reference.
                                            swDocMgr_Doc_ConfigMgr_Config.GetReferencesInformation2(arrReferences, arrConfigurations, arrRefQuantity, varResult)

                                            'Read References with respect to Configuration  
                                            If arrReferences Is Nothing = False Then

                                                ' METCOR belongs to the file, but this runs once per
                                                ' configuration. Any configuration that returns
                                                ' references removes it, and one that returns none
                                                ' sets it when the file lists an external reference.
                                                ' The value left therefore depends on which
                                                ' configuration is read last.
                                                If xItem.Attribute("METCOR") Is Nothing = False Then : xItem.SetAttributeValue("METCOR", Nothing) : End If

                                                'Do NOT Use logic of <RS> <rs> <QS> suppressions for ASM file
                                                For intI As Integer = 0 To UBound(arrReferences)
                                                    Dim strReferencePath As String = arrReferences(intI)
                                                    Dim strReferenceConfiguration As String = arrConfigurations(intI)
                                                    Dim intReferenceCount As Integer = arrRefQuantity(intI)
                                                    Dim intReferenceResult As Integer = varResult(intI)

                                                    ' One R row is kept per file and configuration pair,
                                                    ' both compared case-insensitively.
                                                    If xItem_ConfigTree.<RS>.<R>.Where(Function(r) UCase(r.@L & "\" & r.@F & r.@E) = UCase(strReferencePath)).
                                                                                 Where(Function(r) UCase(r.@CN) = UCase(strReferenceConfiguration)).Any = False Then

                                                        '*** New Reference Added with Count calculated from Supp & Req
                                                        'varResult:
                                                        '• -1 indicates that the quantity could not be converted to an integer.
                                                        '• 0 indicates the children of the component are totally suppressed.
                                                        '• 1 indicates the children of the component are partially suppressed.
                                                        Dim intQTY_SupressedComplete As Integer = 0
                                                        Dim intQTY_SupressedPartially As Integer = 0

                                                        '-----------------------------
                                                        'Read Quantity of assembly as '0' (Total Suppressed) or '1' (Partially Suppressed)
                                                        If intReferenceCount = 0 Then
                                                            intQTY_SupressedComplete = 1
                                                        Else
                                                            intQTY_SupressedPartially = 1
                                                        End If

                                                        '-----------------------------

                                                        'Read Result
                                                        Dim intQTY_ReferenceResultError As Integer = 0
                                                        If intReferenceResult = -1 Then
                                                            intQTY_ReferenceResultError = 1
                                                        End If

                                                        '-----------------------------

                                                        Dim xItem_REF As XElement = xItem_ConfigTree.<RS>.FirstOrDefault

                                                        xItem_REF.Add(<R L=<%= IO.Path.GetDirectoryName(strReferencePath) %> F=<%= IO.Path.GetFileNameWithoutExtension(strReferencePath) %> E=<%= IO.Path.GetExtension(strReferencePath) %> CN=<%= strReferenceConfiguration %> Q=<%= intQTY_SupressedComplete %> QS=<%= intQTY_SupressedPartially %> QV=<%= intQTY_ReferenceResultError %> RF=<%= 1 %>></R>)
                                                    Else
                                                        If intReferenceCount = 0 Then
                                                            Dim xItem_R As XElement = xItem_ConfigTree.<RS>.<R>.Where(Function(r) UCase(r.@L & "\" & r.@F & r.@E) = UCase(strReferencePath)).
                                                                                                           Where(Function(r) UCase(r.@CN) = UCase(strReferenceConfiguration)).FirstOrDefault

                                                            ' @Q is read and written as a string. With implicit
                                                            ' conversion "1" + 1 evaluates to 2 and is stored
                                                            ' back as "2".
                                                            xItem_R.@Q += 1
                                                        End If
                                                    End If
                                                Next

                                            Else
                                                'Refrences details are not extracted for Parts and ASM(Read & Quantity are Zero)

                                                Try
                                                    Dim swDocSpecification As SwDMSearchOption = Nothing
                                                    Dim swFilenames As Object = Nothing
                                                    Dim swExtRef As Object = Nothing

                                                    ' Only whether at least one name comes back matters;
                                                    ' the loop stops after the first.
                                                    swExtRef = swDocMgr_Doc.GetAllExternalReferences2(swDocSpecification, swFilenames)

                                                    For Each sRef As String In swExtRef
                                                        If xItem.Attribute("METCOR") Is Nothing Then
                                                            xItem.SetAttributeValue("METCOR", "1")
                                                        End If

                                                        Exit For
                                                    Next
                                                Catch ex As Exception

                                                End Try
                                            End If

                                            'Update Configuration Reference Path
                                            For Each xi_CON_REF In xItem_ConfigTree.<RS>.<R>
                                                Dim currentPath As String = xi_CON_REF.@L & "\" & xi_CON_REF.@F & xi_CON_REF.@E
                                                Dim replacedPath As String = xi_CON_REF.@F & xi_CON_REF.@E
                                                Dim updatedPath As String = String.Empty

                                                ' A file of the same name in the referencing file's
                                                ' folder wins over the stored location, and only L
                                                ' is rewritten. Example: stored D:\Old\Bolt.SLDPRT
                                                ' with the model in E:\Job, which holds Bolt.SLDPRT,
                                                ' gives L = E:\Job. If neither file exists, RF=0 and
                                                ' updatedPath stays empty; that empty entry goes
                                                ' into the list once and is never opened.
                                                Dim AltNewPath As String = IO.Path.GetDirectoryName(Path) & "\" & replacedPath

                                                If My.Computer.FileSystem.FileExists(AltNewPath) = True Then
                                                    'MATCH & UPDATE ALTERNATE-NEW-Reference Path (Folder of Model) Upon the File Name present in OLD(Present) Reference Path
                                                    updatedPath = AltNewPath
                                                    xi_CON_REF.@L = IO.Path.GetDirectoryName(updatedPath)
                                                Else
                                                    'MATCH & UPDATE Reference File Full Path Upon Actual File Name present in OLD(Present) Reference Path
                                                    If My.Computer.FileSystem.FileExists(currentPath) = True Then
                                                        updatedPath = currentPath
                                                        xi_CON_REF.@L = IO.Path.GetDirectoryName(updatedPath)

                                                    Else
                                                        'Could Not Update Path: Flag Error for Reference
                                                        xi_CON_REF.@RF = 0
                                                    End If
                                                End If

                                                'Add File to List to search References recursively
                                                If lstPathResult.Contains(updatedPath, StringComparer.OrdinalIgnoreCase) = False Then
                                                    ' The path is recorded before recursing because the
                                                    ' file being read is only added to xItems after all
                                                    ' its references. Without this entry, a reference
                                                    ' that loops back to it would be opened again and
                                                    ' again.
                                                    lstPathResult.Add(updatedPath)

                                                    If GetReferences = True Then
                                                        If My.Computer.FileSystem.FileExists(updatedPath) Then Recursive_Get_xItems(lstPathResult, updatedPath, xItems, swDocMgr, GetReferences)
                                                    End If

                                                End If

                                            Next
                                        End If

                                    Catch ex As Exception

                                    End Try
                                Next
                            End If
                        End If

                        If docType = SwDmDocumentType.swDmDocumentDrawing Then

                            Dim lstRefDoc As New List(Of String)
                            Dim lstRefSheet As New List(Of String)

                            Dim swDocMgr_drawingReferences As Object = Nothing
                            Dim swDocMgr_partReferences As Object = Nothing
                            Dim swDocMgr_sheetReferences As Object = Nothing

                            Dim swDocMgr_SearchObj As SwDMSearchOption = swDocMgr.GetSearchOptionObject()

                            '******Array of XREF Document Names
                            Dim swExtRef As Object = swDocMgr_Doc.GetAllExternalReferences4(swDocMgr_SearchObj, swDocMgr_drawingReferences, swDocMgr_partReferences, swDocMgr_sheetReferences)

                            'Remove References to Same Parts to take Unique list of prt/sldasm in 'lstRefDoc' List
                            If swExtRef Is Nothing = False Then
                                For Each swRefDocument In swExtRef
                                    'Convert
                                    Dim swRefDocument_vbString = TryCast(swRefDocument, String)
                                    If swRefDocument_vbString IsNot Nothing Then
                                        ' Entries that are not strings are dropped, and repeats
                                        ' are removed case-insensitively.
                                        If lstRefDoc.Contains(swRefDocument_vbString, StringComparer.OrdinalIgnoreCase) = False Then lstRefDoc.Add(swRefDocument_vbString)
                                    End If
                                Next
                            End If

                            'Find Linked Assembly/Parts/Models
                            If lstRefDoc.Count <> 0 Then

                                ' RS is only added when the drawing lists at least one reference.
                                xItem.Add(<RS></RS>)

                                For Each strRefDoc In lstRefDoc
                                    Try
                                        Dim xItem_REF As XElement = Nothing

                                        If xItem.<RS>.<R>.Where(Function(f) UCase(f.@L & "\" & f.@F & f.@E) = UCase(strRefDoc)).Any = False Then
                                            ' A new row starts with the stored L, F and E, which
                                            ' are rewritten once the file is located below.
                                            xItem_REF = <R L=<%= IO.Path.GetDirectoryName(strRefDoc) %> F=<%= IO.Path.GetFileNameWithoutExtension(strRefDoc) %> E=<%= IO.Path.GetExtension(strRefDoc) %> RF=<%= 1 %>></R>

                                            xItem.<RS>.FirstOrDefault.Add(xItem_REF)
                                        Else
                                            xItem_REF = xItem.<RS>.<R>.Where(Function(f) UCase(f.@L & "\" & f.@F & f.@E) = UCase(strRefDoc)).FirstOrDefault
                                        End If

                                        Dim replacedPath As String = IO.Path.GetFileName(strRefDoc)
                                        Dim updatedPath As String = String.Empty

                                        ' Same preference as for models, but here L, F and E are
                                        ' all written. Only rows still flagged RF=1 are followed.
                                        Dim AltNewPath As String = IO.Path.GetDirectoryName(Path) & "\" & replacedPath

                                        If My.Computer.FileSystem.FileExists(AltNewPath) Then
                                            'MATCH & UPDATE ALTERNATE-NEW-Reference Path (Folder of Drawing)
                                            updatedPath = AltNewPath
                                            xItem_REF.@L = IO.Path.GetDirectoryName(updatedPath)
                                            xItem_REF.@F = IO.Path.GetFileNameWithoutExtension(updatedPath)
                                            xItem_REF.@E = IO.Path.GetExtension(updatedPath)
                                        Else
                                            If My.Computer.FileSystem.FileExists(strRefDoc) Then
                                                updatedPath = strRefDoc
                                                xItem_REF.@L = IO.Path.GetDirectoryName(updatedPath)
                                                xItem_REF.@F = IO.Path.GetFileNameWithoutExtension(updatedPath)
                                                xItem_REF.@E = IO.Path.GetExtension(updatedPath)
                                            Else
                                                'Could Not Update Path: Flag Error for Reference
                                                xItem_REF.@RF = 0
                                            End If
                                        End If

                                        'Add File to List to search References recursively
                                        If xItem_REF.@RF = 1 Then
                                            If lstPathResult.Contains(updatedPath, StringComparer.OrdinalIgnoreCase) = False Then
                                                lstPathResult.Add(updatedPath)

                                                If GetReferences = True Then
                                                    If My.Computer.FileSystem.FileExists(updatedPath) Then Recursive_Get_xItems(lstPathResult, updatedPath, xItems, swDocMgr, GetReferences)
                                                End If
                                            End If
                                        End If

                                    Catch ex As Exception

                                    End Try
                                Next

                            End If

                        End If

                        swDocMgr_Doc.CloseDoc()

                    End If

                End If

                ' Items are appended only after their references have been read, so in xItems a
                ' referenced file comes before the file that uses it. A file the Document Manager
                ' could not open is still added, carrying only its path, timestamp and an empty
                ' property list.
                xItems.Add(xItem)

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Subclassing AxHost gives access to its protected shared GetPictureFromIPicture. Convert is
    ''' Shared, so no instance is needed to use it; the class id is only there because AxHost's
    ''' constructor requires one.
    ''' </summary>
    Public NotInheritable Class PictureDispConverter
        Inherits System.Windows.Forms.AxHost

        Public Sub New()
            MyBase.New("56174C86-1546-4778-8EE6-B6AC606875E7")
        End Sub

        Public Shared Function Convert(ByVal objIDispImage As Object) As System.Drawing.Image
            Return System.Windows.Forms.AxHost.GetPictureFromIPicture(objIDispImage)
        End Function
    End Class

    Public Enum SwDmDocumentType_e
        swDmDocumentUnknown = 0
        swDmDocumentPart = 1
        swDmDocumentAssembly = 2
        swDmDocumentDrawing = 3
    End Enum

    Public Function GetSwDocumentManagerObject() As SwDMApplication
        Try
            ' A new class factory and application are created on each call. Any failure returns
            ' Nothing, and a caller that then calls GetDocument throws into its own Catch, so no
            ' item is recorded for that path.
            Dim swDocMgrClassFactory As SwDMClassFactory = CreateObject("SwDocumentMgr.SwDMClassFactory")
            Dim swDocMgr As SwDMApplication = swDocMgrClassFactory.GetApplication("<DOCUMENT_MANAGER_LICENSE_KEY>")
            Return swDocMgr
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Tries in order: the named configuration, or the active one when the name is empty; then each
    ''' configuration until one yields an image; for drawings, the active sheet; last, the shell
    ''' thumbnail.
    ''' </summary>
    Public Function GetSolidWorksImage(ByVal Path As String, ByVal ConfigName As String) As System.Drawing.Image
        Try
            Dim swDocMgr As SwDMApplication = Nothing
            Dim swDocMgr_Doc As SwDMDocument18 = Nothing

            Dim swDocMgr_Doc_ConfigMgr As SwDMConfigurationMgr = Nothing
            Dim swDocMgr_Doc_ConfigMgr_Config As SwDMConfiguration14 = Nothing
            Dim swDocMgr_Doc_ConfigMgr_Config_strArr As String() = Nothing

            Dim docType As SwDmDocumentType
            Dim objSwPreview_Comp As stdole.IPictureDisp
            Dim swPreviewImage As System.Drawing.Image = Nothing

            Dim objImagearray As Object = Nothing
            Dim swPreviewError As SwDmPreviewError = Nothing

            Dim errors As SwDmDocumentOpenError = Nothing

            If My.Computer.FileSystem.FileExists(Path) Then

                'Read PreviewImage 
                Try
                    'METHOD:1
                    '*** 1. Get Preview Image Using SolidWorks Document Manager API
                    swDocMgr = GetSwDocumentManagerObject()

                    Select Case UCase(IO.Path.GetExtension(Path))

                        Case ".SLDPRT"
                            docType = SwDmDocumentType.swDmDocumentPart

                        Case ".SLDASM"
                            docType = SwDmDocumentType.swDmDocumentAssembly

                        Case ".SLDDRW"
                            docType = SwDmDocumentType.swDmDocumentDrawing

                        Case Else
                            docType = SwDmDocumentType.swDmDocumentUnknown

                    End Select

                    swDocMgr_Doc = swDocMgr.GetDocument(Path, docType, True, errors)

                    If swDocMgr_Doc Is Nothing = False Then
                        Select Case docType

                            Case SwDmDocumentType.swDmDocumentPart, SwDmDocumentType.swDmDocumentAssembly

                                swDocMgr_Doc_ConfigMgr = swDocMgr_Doc.ConfigurationManager

                                'First Try with SW Configuration Preview Image (Based on Assembly/Part Document Configuration Preview 1.1)

                                '*** 2. Try to Get Preview From SW Document Manager Utility (Based on Assembly/Part Document Configuration Preview 1.1)
                                If ConfigName <> String.Empty Then
                                    swDocMgr_Doc_ConfigMgr_Config = swDocMgr_Doc_ConfigMgr.GetConfigurationByName(ConfigName)
                                    objSwPreview_Comp = swDocMgr_Doc_ConfigMgr_Config?.GetPreviewPNGBitmap(swPreviewError)

                                    'Convert to Image
                                    If objSwPreview_Comp Is Nothing = False Then swPreviewImage = PictureDispConverter.Convert(objSwPreview_Comp)

                                Else
                                    swDocMgr_Doc_ConfigMgr_Config = swDocMgr_Doc_ConfigMgr.GetConfigurationByName(swDocMgr_Doc_ConfigMgr.GetActiveConfigurationName)
                                    objSwPreview_Comp = swDocMgr_Doc_ConfigMgr_Config.GetPreviewPNGBitmap(swPreviewError)

                                    'Convert to Image
                                    If objSwPreview_Comp Is Nothing = False Then swPreviewImage = PictureDispConverter.Convert(objSwPreview_Comp)

                                End If

                                'Another Try with All SW Configuration Preview Image (Based on Assembly/Part Document Configuration Preview 1.1)

                                '*** 3. Try to Get Preview From SW Document Manager Utility (Based on Assembly/Part Document Configuration Preview 1.1)
                                If swPreviewImage Is Nothing Then

                                    ' Stops at the first configuration whose preview converts to
                                    ' an image.
                                    swDocMgr_Doc_ConfigMgr_Config_strArr = swDocMgr_Doc_ConfigMgr.GetConfigurationNames()

                                    'Enumerate through SW Configurations
                                    For Each strConfigName In swDocMgr_Doc_ConfigMgr_Config_strArr
                                        swDocMgr_Doc_ConfigMgr_Config = swDocMgr_Doc_ConfigMgr.GetConfigurationByName(strConfigName)
                                        objSwPreview_Comp = swDocMgr_Doc_ConfigMgr_Config.GetPreviewPNGBitmap(swPreviewError)

                                        'Convert to Image
                                        If objSwPreview_Comp Is Nothing = False Then swPreviewImage = PictureDispConverter.Convert(objSwPreview_Comp)

                                        If swPreviewImage Is Nothing = False Then Exit For

                                    Next

                                End If

                            Case SwDmDocumentType.swDmDocumentDrawing

                                objImagearray = swDocMgr_Doc.GetSheets()

                                'Active Sheet
                                Dim swDocMgr_Doc_Active_Sheet As SwDMSheet3 = Nothing

                                'Start Find Active 2D Sheet
                                If objImagearray Is Nothing = False Then
                                    ' If no sheet name equals the active name, the loop ends on
                                    ' the last sheet, and that sheet is used.
                                    If swDocMgr_Doc.GetActiveSheetName IsNot Nothing Then
                                        For K As Integer = 0 To UBound(objImagearray)
                                            swDocMgr_Doc_Active_Sheet = objImagearray(K)
                                            If swDocMgr_Doc_Active_Sheet.Name = swDocMgr_Doc.GetActiveSheetName Then Exit For
                                        Next
                                    Else
                                        ' Without an active sheet name, the first sheet is taken.
                                        For K As Integer = 0 To UBound(objImagearray)
                                            swDocMgr_Doc_Active_Sheet = objImagearray(K)
                                            Exit For
                                        Next
                                    End If
                                End If

                                If swDocMgr_Doc_Active_Sheet Is Nothing = False Then

                                    '*** 4. Try to Get Sheet Preview
                                    objSwPreview_Comp = swDocMgr_Doc_Active_Sheet.GetPreviewPNGBitmap(swPreviewError)

                                    If objSwPreview_Comp Is Nothing = False Then swPreviewImage = PictureDispConverter.Convert(objSwPreview_Comp)

                                End If

                        End Select

                    End If

                Catch ex As Exception

                Finally
                    If swDocMgr_Doc Is Nothing = False Then swDocMgr_Doc.CloseDoc()
                End Try

                'Read PreviewImage 
                Try
                    'METHOD:2
                    If swPreviewImage Is Nothing Then
                        'No SolidWorks Preview: Get Shell External Icon
                        Dim tp As New NetImaging.ThumbnailProvider
                        Dim swGetThumbnailMessage As NetImaging.ThumbnailProvider.GetThumnailMessage_e
                        ' Reached for any file whose Document Manager preview gave no image,
                        ' including unknown extensions. The thumbnail is requested at 256 x 256.
                        swPreviewImage = tp.GetThumbnail(Path, 256, 256, swGetThumbnailMessage)

                        Select Case swGetThumbnailMessage
                            Case NetImaging.ThumbnailProvider.GetThumnailMessage_e.CouldNotExtract
                            Case NetImaging.ThumbnailProvider.GetThumnailMessage_e.PreviewOnlyExtracted
                        End Select
                    End If

                Catch ex As Exception

                End Try

            End If

            Return swPreviewImage
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Sub Test()
        Dim path As String = "E:\Projects\Sample\Assembly-0001 (sample files)\Assembly-0001.SLDASM"

        '*** Open SolidWorks File using Document Manager API
        Dim swDocMgr As SwDMApplication = Nothing
        Dim swDocMgr_Doc As SwDMDocument20 = Nothing
        Dim errors As SwDmDocumentOpenError = Nothing
        Dim docType As SwDmDocumentType = Nothing

        Select Case UCase(IO.Path.GetExtension(path))

            Case ".SLDPRT"
                docType = SwDmDocumentType.swDmDocumentPart

            Case ".SLDASM"
                docType = SwDmDocumentType.swDmDocumentAssembly

            Case ".SLDDRW"
                docType = SwDmDocumentType.swDmDocumentDrawing

        End Select

        If swDocMgr Is Nothing Then swDocMgr = GetSwDocumentManagerObject()
        swDocMgr_Doc = swDocMgr.GetDocument(path, docType, True, errors)

        If swDocMgr_Doc Is Nothing = False Then

        End If
    End Sub

    ''' <summary>
    ''' Reads the batch files and all their references, finds drawings in the same folders that
    ''' reference those models, then builds one top-level tree node per batch row.
    ''' </summary>
    Public Sub GetBatchLists(ByVal dtBatchItems As DataTable, ByVal AddReferences As Boolean, ByVal AddDrawings As Boolean, trv3D As System.Windows.Controls.TreeView)
        Try

            '*** Get All Base Files from dtGrid
            Dim lst_BaseFiles As New List(Of String)

            For Each dtr As DataRow In dtBatchItems.Rows
                Dim Path As String = dtr("Path")

                ' lst_BaseFiles also decides later which items become top-level tree nodes.
                If lst_BaseFiles.Contains(Path, StringComparer.OrdinalIgnoreCase) = False Then lst_BaseFiles.Add(Path)

            Next
            lst_BaseFiles.Sort()
            '************************************************************
            'Get ALL Parts/Assemblies from Base Files found in Batch
            Dim xItems_PRT_ASM As New List(Of XElement)(Get_xItems(lst_BaseFiles, True))

            'Create List of Parts/Assemblies Directories
            Dim lst_PRT_ASM As List(Of String) = xItems_PRT_ASM.Select(Function(xe) xe.@L).Distinct.ToList
            Dim lst_Path_PRT_ASM As List(Of String) = New List(Of String)(lst_PRT_ASM)

            'Get All Drawings in Parts/Assemblies Directories
            Dim drw_Path As New List(Of String)

            For Each ItemPath In lst_Path_PRT_ASM
                If My.Computer.FileSystem.DirectoryExists(ItemPath) = True Then
                    ' Only the top level of each folder is searched; drawings in subfolders are
                    ' not found.
                    drw_Path.AddRange(My.Computer.FileSystem.GetFiles(ItemPath, FileIO.SearchOption.SearchTopLevelOnly, "*.SLDDRW"))
                End If
            Next

            Dim xItems_DRW_ALL As New List(Of XElement)
            ' Drawings are read here without following their references and are used only for
            ' matching. The matched drawings are read again into a separate list, and only that
            ' list is merged.
            If AddDrawings = True Then xItems_DRW_ALL = Get_xItems(drw_Path, False)

            '*** Set DRW Item(s) Corresponding PRT/ASM
            Dim lstPath_PRT_ASM As New List(Of String)(xItems_PRT_ASM.Select(Function(x) x.@L & "\" & x.@F & x.@E))

            Dim sl_Path_lstDrawing As New SortedList(StringComparer.OrdinalIgnoreCase)
            Dim lstDrawing As New List(Of String)
            GetMatchedDrawings(xItems_PRT_ASM, xItems_DRW_ALL, lstPath_PRT_ASM, sl_Path_lstDrawing, lstDrawing)
            Dim xItems_DRW As New List(Of XElement)(Get_xItems(lstDrawing, False))

            '************************************************************

            '----------------------------------------------------------------------------
            'Merge PRT/ASM Items & DRW Items
            Dim xItems_PRT_ASM_DRW As New List(Of XElement)
            xItems_PRT_ASM_DRW.AddRange(xItems_PRT_ASM)
            xItems_PRT_ASM_DRW.AddRange(xItems_DRW)

            '----------------------------------------------------------------------------
            'Recursive Add Base path & its Children
            For Each dtr As DataRow In dtBatchItems.Rows
                Dim Path As String = dtr("Path")
                Dim Qty As Integer = dtr("QTY")
                Dim ConfigName As String = dtr("ConfigName")

                Dim xItems_query = xItems_PRT_ASM_DRW.Where(Function(x) UCase(x.@L & "\" & x.@F & x.@E) = UCase(Path)).FirstOrDefault

                If xItems_query Is Nothing = False Then
                    Dim ConfigName_PRT_ASM As String = String.Empty

                    Select Case UCase(xItems_query.@E)

                        Case ".SLDPRT", ".SLDASM"
                            If xItems_query Is Nothing = False Then
                                ' The name must match exactly. Otherwise the configuration marked
                                ' A=1 is used; if none is marked, the name stays empty.
                                If xItems_query...<CS>.<C>.Where(Function(x) x.@N = ConfigName).Any = True Then
                                    ConfigName_PRT_ASM = ConfigName
                                Else
                                    Dim ConfigName_PRT_ASM_Active As XElement = xItems_query...<CS>.<C>.Where(Function(x) x.@A = 1).FirstOrDefault

                                    If ConfigName_PRT_ASM_Active Is Nothing = False Then
                                        ConfigName_PRT_ASM = ConfigName_PRT_ASM_Active.@N
                                    End If

                                End If
                            End If

                        Case ".SLDDRW"

                    End Select

                    RecursiveAddItemsToBatchTree(Path, lst_BaseFiles, Nothing, Qty, ConfigName_PRT_ASM, xItems_PRT_ASM_DRW, AddReferences, trv3D)
                End If
            Next

            'Add References
            If AddReferences = True Then

            End If

        Catch ex As Exception

        End Try
    End Sub

    Public Sub GetMatchedDrawings(xItems_PRT_ASM As List(Of XElement),
                                  xItems_DRW_ALL As List(Of XElement),
                                  lstPath As List(Of String),
                                  ByRef sl_Path_lstDrawing As SortedList, ByRef lstDrawing As List(Of String))
        Try
            If sl_Path_lstDrawing Is Nothing = False And lstDrawing Is Nothing = False Then

                For Each path In lstPath

                    For Each xItem_DRW As XElement In xItems_DRW_ALL...<RS>.<R>.Where(Function(f) UCase(f.@L & "\" & f.@F & f.@E) = UCase(path))
                        Dim xItem_DRW_Base As XElement = xItem_DRW.Parent.Parent
                        Dim strDrwFile_Path_Ref As String = xItem_DRW_Base.@L & "\" & xItem_DRW_Base.@F & xItem_DRW_Base.@E

                        'Add File to List
                        If My.Computer.FileSystem.FileExists(strDrwFile_Path_Ref) Then
                            ' Maps each model path to the drawings that reference it; the key is a
                            ' string, so the case-insensitive comparer applies. lstDrawing
                            ' collects the union without repeats. Only drawings whose file exists
                            ' are taken.
                            If sl_Path_lstDrawing.Contains(path) = False Then
                                sl_Path_lstDrawing.Add(path, New List(Of String)(New String() {strDrwFile_Path_Ref}))
                            Else
                                Dim sl_PathLst As List(Of String) = TryCast(sl_Path_lstDrawing(path), List(Of String))
                                If sl_PathLst Is Nothing = False Then
                                    If sl_PathLst.Contains(strDrwFile_Path_Ref, StringComparer.OrdinalIgnoreCase) = False Then sl_PathLst.Add(strDrwFile_Path_Ref)
                                End If
                            End If

                            If lstDrawing.Contains(strDrwFile_Path_Ref, StringComparer.OrdinalIgnoreCase) = False Then lstDrawing.Add(strDrwFile_Path_Ref)
                        End If
                    Next
                Next

            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub RecursiveAddItemsToBatchTree(ByVal Path As String, ByVal lstPath As List(Of String), TNParent As N_TreeViewItem, ByVal Qty As Integer, ByVal ConfigName As String,
                                            ByVal xItems_PRT_ASM_DRW As List(Of XElement), ByVal AddReferences As Boolean, ByRef trw3D As System.Windows.Controls.TreeView)
        Try
            ' Only the first item whose full path matches is turned into a node; Exit For leaves
            ' after it.
            For Each x_Item As XElement In xItems_PRT_ASM_DRW.Where(Function(f) UCase(f.@L & "\" & f.@F & f.@E) = UCase(Path))

                Try
                    If x_Item Is Nothing = False Then
                        Dim tn As New N_TreeViewItem
                        Try
                            tn.Checked = True
                            tn.Path = x_Item.@L & "\" & x_Item.@F & x_Item.@E
                            tn.FileName = x_Item.@F & x_Item.@E
                            tn.FileNameWithoutExtension = x_Item.@F
                            tn.Extension = x_Item.@E
                            tn.DirectoryName = x_Item.@L
                            tn.XElement = x_Item
                            tn.Qty = Qty
                            tn.ConfigName = ConfigName
                        Catch ex As Exception

                        End Try

                        Try
                            If x_Item.Attribute("METCOR") Is Nothing = False Then

                            End If

                            ' Only a batch row's own call, which has no parent, adds a top-level
                            ' node. A batch file reached as a reference of another batch file is
                            ' added under its parent.
                            If TNParent Is Nothing Then
                                'Base/Root Path Add on Tree Main View
                                trw3D.Items.Add(tn)
                            Else
                                'Parent Path Add Parent Reference based on Configuration Tree
                                TNParent.Items.Add(tn)
                            End If
                        Catch ex As Exception

                        End Try

                        If AddReferences = True Then

                            Select Case UCase(x_Item.@E)

                                Case ".SLDPRT"
                                    Dim x_Item_ConfigTrees_PartORAssembly As XElement = Nothing

                                    Try
                                        'Configuration of Item 
                                        If x_Item...<CS>.<C>.Where(Function(f) f.@N = ConfigName).Any Then
                                            x_Item_ConfigTrees_PartORAssembly = x_Item...<CS>.<C>.Where(Function(f) f.@N = ConfigName).FirstOrDefault
                                        Else
                                            x_Item_ConfigTrees_PartORAssembly = x_Item...<CS>.<C>.FirstOrDefault
                                        End If
                                    Catch ex As Exception

                                    End Try

                                Case ".SLDASM"
                                    Dim x_Item_ConfigTrees_PartORAssembly As XElement = Nothing

                                    Try
                                        'Configuration of Item 
                                        If x_Item...<CS>.<C>.Where(Function(f) f.@N = ConfigName).Any Then
                                            x_Item_ConfigTrees_PartORAssembly = x_Item...<CS>.<C>.Where(Function(f) f.@N = ConfigName).FirstOrDefault
                                        Else
                                            x_Item_ConfigTrees_PartORAssembly = x_Item...<CS>.<C>.FirstOrDefault
                                        End If

                                        'SET Configuration Reference Item(s)
                                        For Each xi_CON_REF As XElement In x_Item_ConfigTrees_PartORAssembly...<RS>.<R>
                                            RecursiveAddItemsToBatchTree(xi_CON_REF.@L & "\" & xi_CON_REF.@F & xi_CON_REF.@E, lstPath, tn, xi_CON_REF.@Q, xi_CON_REF.@CN, xItems_PRT_ASM_DRW, AddReferences, trw3D)
                                        Next

                                    Catch ex As Exception

                                    End Try

                                Case ".SLDDRW"
                                    Try
                                        ' R rows under a drawing carry no Q or CN, so each model
                                        ' of the drawing counts once and gets a Nothing
                                        ' configuration name, which falls back to the first
                                        ' configuration.
                                        For Each xi_REF As XElement In x_Item...<RS>.<R>
                                            RecursiveAddItemsToBatchTree(xi_REF.@L & "\" & xi_REF.@F & xi_REF.@E,
                                                                         lstPath, tn, 1, xi_REF.@CN,
                                                                         xItems_PRT_ASM_DRW, AddReferences, trw3D)

                                        Next
                                    Catch ex As Exception

                                    End Try

                                Case Else

                            End Select

                        End If
                    End If
                    Exit For
                Catch ex As Exception

                End Try
            Next

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The flat list is rebuilt from scratch on each call.
    ''' </summary>
    Public Sub UpdateFlatListFromTree(ByVal trv3D As System.Windows.Controls.TreeView, ByVal trv2D As System.Windows.Controls.TreeView, ConfigAsSeparateItem As Boolean)
        Try

            'Set 2D Flat TreeView
            trv2D.Items.Clear()

            If trv3D.Items.Count <> 0 Then
                '*** Get 3D Model Tree View
                '*** Update With Quantity (Each Model Tree Level Add Parent to Child Quantity)
                '*** Update By Model File Path (Do not add if same file is listed)
                Dim sl_TreeNodeAdded As New SortedList(StringComparer.OrdinalIgnoreCase)

                ' One key list is shared across all roots, so a file found under several roots
                ' rolls up into a single row.
                For Each TN As N_TreeViewItem In trv3D.Items
                    RecursiveAddItemsToBatchList(trv2D, TN, Nothing, sl_TreeNodeAdded, False, ConfigAsSeparateItem)
                Next
            End If

        Catch ex As Exception

        End Try
    End Sub

    Public Class N_TreeViewItem
        Inherits System.Windows.Controls.TreeViewItem

        Public Property [Checked] As Boolean
        Public Property [Path] As String
        Public Property [FileName] As String
        Public Property [FileNameWithoutExtension] As String
        Public Property [Extension] As String
        Public Property [DirectoryName] As String
        Public Property [XElement] As XElement
        Public Property [Qty] As Integer
        Public Property ConfigName As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal TN As N_TreeViewItem)
            ' The copy takes no Items and has no Parent, so it can sit alone in the flat list
            ' while the model tree keeps the original node.
            Me.Checked = TN.Checked
            Me.Path = TN.Path
            Me.FileName = TN.FileName
            Me.FileNameWithoutExtension = TN.FileNameWithoutExtension
            Me.Extension = TN.Extension
            Me.DirectoryName = TN.DirectoryName
            Me.XElement = TN.XElement
            Me.Qty = TN.Qty
            Me.ConfigName = TN.ConfigName
        End Sub

        Public Sub New(ByVal x As XElement)
        End Sub
    End Class

    Public Sub GetNodeListFromTree(ByVal trw As System.Windows.Controls.TreeView, ByRef lstTN As List(Of N_TreeViewItem), ByVal CheckedOnly As Boolean, ByVal AddLevel_0_Nodes As Boolean)
        Try
            'Get List of All Nodes
            For Each TN As N_TreeViewItem In trw.Items
                ' With CheckedOnly, an unchecked node hides its whole subtree. AddLevel_0_Nodes
                ' only controls whether top-level nodes themselves are listed; the children of
                ' included top-level nodes are listed either way.
                If TN.Checked = True Or CheckedOnly = False Then

                    'Add Level_0 Nodes by Option 
                    If AddLevel_0_Nodes = True Then : lstTN.Add(TN) : End If

                    If TN.Items.Count <> 0 Then RecursiveGetNodeList(TN, lstTN, CheckedOnly)
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Public Sub RecursiveGetNodeList(ByVal TN As N_TreeViewItem, ByRef lstTN As List(Of N_TreeViewItem), ByVal CheckedOnly As Boolean)
        Try
            For Each TNc As N_TreeViewItem In TN.Items
                If TNc.Checked = True Or CheckedOnly = False Then
                    lstTN.Add(TNc)

                    If TNc.Items.Count <> 0 Then RecursiveGetNodeList(TNc, lstTN, CheckedOnly)
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Public Sub RecursiveAddItemsToBatchList(ByVal trv As System.Windows.Controls.TreeView,
                                            TN As N_TreeViewItem,
                                            TNParent As N_TreeViewItem,
                                            ByVal slTreeNodes As SortedList,
                                            ByVal AddDrawingsAsChild As Boolean,
                                            ByVal ConfigAsSeparateItem As Boolean)

        Try
            ' An unchecked node is neither listed nor counted, but its children are still visited
            ' below, and its Qty still enters their product.
            If TN.Checked = True Then
                '1. Add Path to SortedList of {PATH, TREENODE}
                '2. If Current Path Not Present in List Add Path & Node to SortedList & Update Listview & TreeView
                '3. If Current Path is Already Present in List then Add Node to Existing Node Quantity in SortedList & Update Listview & TreeView
                '-------------------------------------------------------------
                'Add Only Part/Assembly files

                Dim TN_ConfigName As String = String.Empty
                ' With ConfigAsSeparateItem off, every configuration of a file shares one key with
                ' an empty name, so their quantities merge into one row.
                If ConfigAsSeparateItem = True Then TN_ConfigName = TN.ConfigName Else TN_ConfigName = String.Empty

                ' Keys are Tuple(Of String, String), not strings, so the case-insensitive
                ' StringComparer given to this SortedList falls back to the Tuple's own
                ' comparison. Path and configuration name therefore match case-sensitively here.
                If slTreeNodes.ContainsKey(New Tuple(Of String, String)(TN.Path, TN_ConfigName)) = False Then

                    '--------------------------------------------------------------------
                    'First time Path Added hence Quantity for 1st Node & its Children
                    Dim TN_Cloned As New N_TreeViewItem(TN)
                    ' Drawings are registered under their key too, but only parts and assemblies
                    ' are placed in the flat list.
                    slTreeNodes.Add(New Tuple(Of String, String)(TN_Cloned.Path, TN_ConfigName), TN_Cloned)

                    Select Case UCase(TN.Extension)

                        Case ".SLDPRT", ".SLDASM"
                            Dim TN_Cloned_Parent As N_TreeViewItem = TN
                            Dim TN_Cloned_Qty As Integer = TN_Cloned_Parent.Qty

                            If TN_Cloned_Parent.Parent Is Nothing = False Then
                                Dim TN_Cloned_Parent_TVI As N_TreeViewItem

                                ' The rolled-up quantity is the node's own Qty times the Qty of
                                ' every N_TreeViewItem above it, checked or not. The walk stops at
                                ' the TreeView. Example: an assembly of Qty 2 holding a
                                ' sub-assembly with Q 3 holding a bolt with Q 4 gives 24.
                                While TN_Cloned_Parent.Parent Is Nothing = False
                                    TN_Cloned_Parent_TVI = TryCast(TN_Cloned_Parent.Parent, N_TreeViewItem)
                                    If TN_Cloned_Parent_TVI Is Nothing = False Then
                                        ' Integer product. An overflow throws into the Catch at
                                        ' the end of the method, which also skips this node's
                                        ' children.
                                        TN_Cloned_Qty *= TN_Cloned_Parent_TVI.Qty
                                        TN_Cloned_Parent = TN_Cloned_Parent_TVI
                                    Else
                                        Exit While
                                    End If
                                End While

                            End If
                            TN_Cloned.Qty = TN_Cloned_Qty
                            trv.Items.Add(TN_Cloned)
                        Case ".SLDDRW"

                        Case Else

                    End Select
                    '--------------------------------------------------------------------

                Else
                    '--------------------------------------------------------------------
                    'Path is already Present hence updating same Quantity of Same Node & its Children (Similar Node can be Present Parallel in Separate parts/assemblies OR multiple time inside same assembly)
                    Dim TN_Selected As N_TreeViewItem = slTreeNodes(New Tuple(Of String, String)(TN.Path, TN_ConfigName))

                    Select Case UCase(TN.Extension)

                        Case ".SLDPRT", ".SLDASM"
                            ' A repeat of the same key adds its rolled-up quantity to the clone
                            ' made on first sight. Example: a bolt at 2 x 4 = 8 under one parent
                            ' and 1 x 3 = 3 under another ends as 11.
                            Dim TN_Parent As N_TreeViewItem = TN
                            Dim TN_Child_Qty As Integer = TN_Parent.Qty
                            Dim TN_Parent_Parent As N_TreeViewItem

                            If TN_Parent.Parent Is Nothing = False Then
                                While TN_Parent.Parent Is Nothing = False
                                    TN_Parent_Parent = TryCast(TN_Parent.Parent, N_TreeViewItem)
                                    If TN_Parent_Parent Is Nothing = False Then
                                        TN_Child_Qty *= TN_Parent_Parent.Qty
                                        TN_Parent = TN_Parent_Parent
                                    Else
                                        Exit While
                                    End If
                                End While
                            End If

                            '1. Update The Quantity of Found Node by Iterative Qty BY its Parent
                            '2. If Found Node is Added to List View due to Different Parent & Has Child then Child will also updated
                            '3. If Found Node is First time added to List View then Clone of quantity updated handled by first condition
                            TN_Selected.Qty += TN_Child_Qty

                        Case ".SLDDRW"

                        Case Else

                    End Select
                    '--------------------------------------------------------------------

                End If
            End If

            For Each TN_Child As N_TreeViewItem In TN.Items
                RecursiveAddItemsToBatchList(trv, TN_Child, TN, slTreeNodes, AddDrawingsAsChild, ConfigAsSeparateItem)
            Next

        Catch ex As Exception

        End Try
    End Sub

End Class
