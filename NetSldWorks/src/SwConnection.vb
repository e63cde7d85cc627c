Imports System.Runtime.InteropServices
Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swconst
'/// <summary>
'///   This class handles all connections to your running SolidWorks objects.
'/// </summary>
Public Class SwConnection

    <DllImport("ole32.dll", EntryPoint:="CreateBindCtx")>
    Private Shared Function CreateBindCtx(ByVal reserved As UInteger, <Out()> ByRef ppbc As ComTypes.IBindCtx) As Integer
    End Function

    ''' <summary>
    ''' Declared as a Sub, so the HRESULT is discarded and callers must check prot for Nothing.
    ''' reserved must be 0.
    ''' </summary>
    <DllImport("ole32.dll", EntryPoint:="GetRunningObjectTable")>
    Public Shared Sub GetRunningObjectTable(ByVal reserved As Integer, <Out()> ByRef prot As ComTypes.IRunningObjectTable)
    End Sub

    Public Enum Result_SldWorksObject_e

        ''' <summary>
        ''' Members start at 1, so 0 is the unnamed default of the Optional Result parameters and
        ''' means no outcome was set.
        ''' </summary>
        Succes = 1
        '/// <summary>
        '///   When executing the GetSldWorksObject method, it returns NULL..
        '/// </summary>
        RequestedVersionNotFound
        '/// <summary>
        '///   When starting a new SolidWorks instance using the Process class, 
        '///   it could happen that processes are recognized as closed, but its files are not unlocked and the Dispose() action locks the main thread. 
        '///   One of the fault causes is a model dialog. 
        '///   To avoid a locking main thread and a programm abort, there are checks in the Start-SolidWorks-Method implemented which will return a null reference.
        '/// </summary>  
        ROT_RegisterTimeout
        '/// <summary>
        '///   An error occured during the handling (please see the exception output).
        '/// </summary>  
        ErrorOccured
    End Enum

    '/// <summary>
    '///   Returns on the base of Enum Result_SldWorksObject_e, the state of the method
    '/// </summary>
    '/// <param name="lstSldWorksInNV">A generic list containing SolidWorks.Interop.SldWorks 
    '///   references of the running SolidWorks instances in your NormalView.</param>
    '/// <param name="SldWorksVersion">Specifies the SolidWorks version which should be choosen. 
    '///   The value -1 means latest version.</param>
    '/// <param name="VersionMustMatch">If true, only the requested SolidWorks version is returned. 
    '///   If false, the latest version will be returned.</param>
    '/// <param name="SldWorksMustBeEmpty">If true, the empty SolidWorks instance is returned. 
    '///   If false, the latest instance will be used.</param>
    '/// <param name="SldWorksVisible">If true, the returned solidworks instance will be made visible.</param>
    '/// <param name="Result">Returns the state of the method</param>
    '/// <returns>SolidWorks.Interop.SldWorks reference</returns>
    Public Function GetSldWorksObject1(ByVal lstSldWorksInNV As List(Of Object), _
        ByVal SldWorksVersion As Integer, _
        ByVal VersionMustMatch As Boolean, _
        ByVal SldWorksMustBeEmpty As Boolean, _
        ByVal SldWorksVisible As Boolean, _
        Optional ByRef Result As Result_SldWorksObject_e = CType(0, Result_SldWorksObject_e), _
        Optional ByRef Errors As Exception = Nothing) As SldWorks
        Try
            ' Result is Succes when an instance is returned, RequestedVersionNotFound when none
            ' matches, and ErrorOccured in the Catch.
            Dim swApp As SldWorks = Nothing
            'if any SolidWorks is opened (perhaps hidden) the code continues
            'first we need to find the right SolidWorks instance (by parameter value), 
            'then deciding if this instance is usefull to work with (reusability)
            'iterating between the found SolidWorks instances
            Try
                ' Each list item is cast to SldWorks. A cast or COM failure ends the list scan in
                ' the empty Catch, and the search continues with the ROT.
                For Each s As SldWorks In lstSldWorksInNV
                    ' Select Case True runs the first Case whose condition is True. Each of the
                    ' four flag combinations selects exactly one branch.
                    Select Case True
                        'When regardless of version any empty session is search: first founded should be taken
                        Case VersionMustMatch = False And SldWorksMustBeEmpty = False
                            swApp = s
                            'found instance is reusable => stop searching
                            Exit For
                            'When regardless of version any empty session is search: not every empty session is accurate
                        Case VersionMustMatch = False And SldWorksMustBeEmpty = True
                            'try to find a SW, not includes an opened document
                            If VisibleOpenDocumentFoundInSW(s) = False Then
                                swApp = s
                                Exit For
                            End If
                            'When a specific version without emptyness is requested
                        Case VersionMustMatch = True And SldWorksMustBeEmpty = False
                            'try to find a SW, version should match
                            If IsCorrectVersion(s, SldWorksVersion) = True Then
                                swApp = s
                                'found instance is reusable => stop searching
                                Exit For
                            End If
                            'When a specific version with emptyness is requested
                        Case VersionMustMatch = True And SldWorksMustBeEmpty = True
                            'try to find a SW, not includes an opened document
                            If VisibleOpenDocumentFoundInSW(s) Then Continue For
                            'try to find a SW, version should match
                            If IsCorrectVersion(s, SldWorksVersion) = False Then Continue For
                            swApp = s
                            'found instance is reusable => stop searching
                            Exit For
                    End Select
                Next
            Catch exList As Exception
            End Try
            If swApp Is Nothing Then
                'this point can be reached, due there is no corresponding instance found at the NV
                'next step: try to find any instance not displayed at the NV, but running at ROT
                Dim lSWObjects As SortedList = GetRunningSolidWorksObjects()
                ' When the ROT cannot be read, lSWObjects is Nothing, the loop throws, and the
                ' outer Catch reports ErrorOccured.
                For Each de As DictionaryEntry In lSWObjects
                    Dim dew As SldWorks = CType(de.Value, SldWorks)
                    Select Case True
                        'When regardless of version any empty session is search: first founded should be taken
                        Case VersionMustMatch = False And SldWorksMustBeEmpty = False
                            swApp = dew
                            'found instance is reusable => stop searching
                            Exit For
                            'When regardless of version any empty session is search: not every empty session is accurate
                        Case VersionMustMatch = False And SldWorksMustBeEmpty = True
                            'try to find a SW, not includes an opened document
                            If VisibleOpenDocumentFoundInSW(dew) = False Then
                                swApp = dew
                                Exit For
                            End If
                            'When a specific version without emptyness is requested
                        Case VersionMustMatch = True And SldWorksMustBeEmpty = False
                            'try to find a SW, version should match
                            If IsCorrectVersion(dew, SldWorksVersion) = True Then
                                swApp = dew
                                'found instance is reusable => stop searching
                                Exit For
                            End If
                            'When a specific version with emptyness is requested
                        Case VersionMustMatch = True And SldWorksMustBeEmpty = True
                            'try to find a SW, not includes an opened document
                            If VisibleOpenDocumentFoundInSW(dew) Then Continue For
                            'try to find a SW, version should match
                            If IsCorrectVersion(dew, SldWorksVersion) = False Then Continue For
                            swApp = dew
                            'found instance is reusable => stop searching
                            Exit For
                    End Select
                Next
            End If
            If SldWorksVisible = True Then
                ' Visibility changes only when an instance was found.
                If swApp Is Nothing = False Then swApp.Visible = True
            End If
            'found instance is returned
            Result = If(swApp Is Nothing, Result_SldWorksObject_e.RequestedVersionNotFound, Result_SldWorksObject_e.Succes)
            Return swApp
        Catch ex As Exception
            ' This Catch covers the ROT scan. Failures in the list scan are already swallowed by
            ' the inner Catch.
            Result = Result_SldWorksObject_e.ErrorOccured
            Errors = ex
            Return Nothing
        End Try
    End Function

    '/// <summary>
    '///   Returns on the base of Enum Result_SldWorksObject_e, the state of the method
    '/// </summary>
    '/// <param name="lstSldWorksInNV">A generic list containing SolidWorks.Interop.SldWorks 
    '///   references of the running SolidWorks instances in your NormalView.</param>
    '/// <param name="SldWorksVersion">Specifies the SolidWorks version which should be choosen. 
    '///   The value -1 means latest version.</param>
    '/// <param name="WaitTimeToRegisterROT">The time until the ROT object is created can vary. 
    '///   This time can be passed by this parameter.</param>
    '/// <param name="SldWorksVisible">If true, the returned solidworks instance will be made visible.</param>
    '/// <param name="StartSldWorksAsBatch">If true, the SolidWorks instance will be opened in a
    '///   hidden state, only the ROT object will be created.</param>
    '/// <param name="CreateNewestVersionFound">If true, the latest found SolidWorks version will be choosen.</param>
    '/// <param name="Result">Returns the state of the method</param>
    '/// <returns>SolidWorks.Interop.SldWorks reference</returns>
    Public Function CreateSldWorksObject1(ByVal lstSldWorksInNV As Generic.List(Of Object), _
                                 ByVal WaitTimeToRegisterROT As Integer, _
                                 ByVal SldWorksVersion As Integer, _
                                 ByVal SldWorksVisible As Boolean, _
                                 ByVal StartSldWorksAsBatch As Boolean, _
                                 ByVal CreateNewestVersionFound As Boolean, _
                                 Optional ByRef Result As Result_SldWorksObject_e = CType(0, Result_SldWorksObject_e), _
                                 Optional ByRef Errors As Exception = Nothing) As SldWorks
        Try
            Dim swApp As SldWorks = Nothing
            'search if the desired version is installed and if so, get its exe path
            Dim SWVersions As SortedList = New SortedList(GetSolidWorksExePath())
            Dim SwStartPath As String = String.Empty
            'a specific version is not requested
            If CreateNewestVersionFound = True Then
                ' Keys are four-digit year strings, so their ordinal order matches numeric order
                ' and the last index is the newest version. With no installed version the path
                ' stays empty, and the result is RequestedVersionNotFound.
                If SWVersions.Count > 0 Then SwStartPath = TryCast(SWVersions.GetByIndex(SWVersions.Count - 1), String)
                'a specific version is requested
            Else
                ' Only a four-digit year from 2010 to 2030 can match a key. Any other value, -1
                ' included, gives RequestedVersionNotFound.
                If SWVersions.ContainsKey(CStr(SldWorksVersion)) Then
                    SwStartPath = CStr(SWVersions.Item(CStr(SldWorksVersion)))
                End If
            End If
            'SolidWorks is installed
            If SwStartPath <> String.Empty Then
                'start SolidWorks
                Dim ps As Process = New Process()
                Dim psSwStarter As ProcessStartInfo = New ProcessStartInfo() With {.FileName = SwStartPath}
                ps.StartInfo = psSwStarter
                ' psSwStarter is the same object already assigned to ps.StartInfo, so setting
                ' Arguments here still takes effect before Start.
                If StartSldWorksAsBatch = True Then psSwStarter.Arguments = "/B"
                ps.Start()
                'the process starts, but it takes a while until SolidWorks connects to the ROT
                'at least condition controls the loop
                Dim i As Integer = 0
                ' The loop counts one-second waits, so WaitTimeToRegisterROT is in seconds. For
                ' example, 30 allows up to 30 ROT scans, about 30 s plus scan time. A value of 0
                ' skips the search and ends in ROT_RegisterTimeout.
                Do Until i = WaitTimeToRegisterROT
                    'try to establish a link to the started SolidWorks object
                    For Each de As System.Collections.DictionaryEntry In GetRunningSolidWorksObjects()
                        Dim DicKey As String = CStr(de.Key)
                        Dim DicValue As SldWorks = CType(de.Value, SldWorks)
                        'IMPORTANT HINT:
                        '"It is possible to open a SolidWorks instance via a process and this process dies immediately due to a problem.
                        'A HWND reference is handed out inside this call.
                        'But NO process ID is returned.
                        'And this is the main problem using the GUID pointer to start SldWorks via a process.
                        'There are fault cases, the GUID reference could not be retrieved by the ROT due running processes:
                        '- the process start was delayed due a unexpected solidworks message/question (license question, user profile)
                        '- the startup isn't possible at all (unload error inside the process or something)
                        '  the process is unloaded
                        '  an event to get informed could not be used due there is no processID returned
                        '  the timeout for the ROT registration is reached, method is exited
                        '  the task manager reports the solidworks process as unloaded, due there are no visible windows but no GUID reference 
                        'NOTE:
                        'Possible to solve this problem with different methods:
                        '- hooking
                        '- unique aprroach: start sw from outside a manager application which could provided the process ID
                        'Get the ProcID of the Process (last found value?) and use String comparing to complete the GUID reference
                        If UCase(DicKey).EndsWith("_" & ps.Id) Then
                            'Made it
                            Result = Result_SldWorksObject_e.Succes
                            ' The match works by finding the PID of the started process at the end
                            ' of the ROT display name, for example '!SolidWorks_PID_14952'.
                            swApp = DicValue
                            ' The frame is set to normal at 1000 x 800 even when started with /B.
                            ' Visibility is decided separately below.
                            swApp.FrameState = swWindowState_e.swWindowNormal
                            swApp.FrameHeight = 800
                            swApp.FrameWidth = 1000
                            ' Exit Do skips the one-second sleep, so a successful match returns at
                            ' once.
                            Exit Do
                        End If
                    Next
                    'Wait one second
                    System.Threading.Thread.Sleep(1000) 'Wait 1 sec
                    i = i + 1
                Loop
                ' On timeout the started process is left running, and only the Result reports the
                ' failure.
                If swApp Is Nothing Then Result = Result_SldWorksObject_e.ROT_RegisterTimeout
                'SolidWorks version isn't found at the system
            Else
                Result = Result_SldWorksObject_e.RequestedVersionNotFound
            End If
            If SldWorksVisible = True Then
                If swApp Is Nothing = False Then swApp.Visible = True
            End If
            'return the reference of the requested instance
            Return swApp
        Catch ex As Exception
            Result = Result_SldWorksObject_e.ErrorOccured
            Errors = ex
            Return Nothing
        End Try
    End Function

    '/// <summary>
    '///   Returns the count of running SolidWorks instances at the system level.
    '/// </summary> 
    '/// <param name="KillInvisibleSolidWorksProcesses">Kill all existing invisible SolidWorks
    '///   instances first.</param>
    '/// <returns>Count of running SolidWorks instances</returns>
    Public Function GetRunningSolidWorksObjectsCount1(ByVal KillInvisibleSolidWorksProcesses As Boolean, _
                                                     Optional ByRef Errors As Exception = Nothing) As Integer
        Try
            Dim KillErrors As Exception = Nothing
            ' Errors from killing are collected in KillErrors and not passed on, so the count is
            ' still returned.
            If KillInvisibleSolidWorksProcesses Then Me.KillInvisibleSolidWorksProcesses(KillErrors)
            Dim lSWObjects As SortedList = GetRunningSolidWorksObjects()
            ' When the ROT is unavailable, lSWObjects is Nothing, and this throws into the Catch,
            ' which returns 0.
            Return lSWObjects.Count
        Catch ex As Exception
            Errors = ex
            Return 0
        End Try
    End Function

    '/// <summary>
    '///   Closes all hidden SolidWorks instances.
    '/// </summary>
    Public Sub KillInvisibleSolidWorksProcesses(Optional ByRef Errors As Exception = Nothing)
        Try
            'kill invisible SolidWorks processes
            Dim lSW As List(Of Process) = New List(Of Process)(Process.GetProcesses().Where(Function(p) InStr(UCase(p.ProcessName), "SLDWORKS") <> 0))
            Dim lSWObjects As SortedList = GetRunningSolidWorksObjects()
            For Each de As DictionaryEntry In lSWObjects
                Dim DicKey As String = CStr(de.Key)
                Dim DicValue As SldWorks = CType(de.Value, SldWorks)
                ' Only instances reporting Visible = False are killed, matched to a process by
                ' the PID at the end of the ROT display name.
                If DicValue.Visible = False Then
                    For Each ps As Process In lSW
                        If UCase(DicKey).EndsWith("_" & ps.Id.ToString) Then
                            ' An exception from Kill ends the whole scan, so the remaining hidden
                            ' instances stay running and Errors holds the exception.
                            ps.Kill()
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
            Errors = ex
        End Try
    End Sub

    '/// <summary>
    '///   Returns a sorted list of running SolidWorks instances at the system level. 
    '/// </summary>
    '/// <returns>A sorted list of running SolidWorks instances. The "Key" holds the ROT entry and the "Value" holds 
    '///   the new SolidWorks.Interop.SldWorks found.</returns>
    Private Function GetRunningSolidWorksObjects() As SortedList
        'create SolidWorks objects list
        Dim lSWObjects As SortedList = New SortedList(StringComparer.OrdinalIgnoreCase)
        Dim prot As Runtime.InteropServices.ComTypes.IRunningObjectTable = Nothing
        'this call fetches the global ROT object into prot
        GetRunningObjectTable(0, prot)
        'was this assignment successful?
        If prot Is Nothing = False Then
            Dim enumMoniker As Runtime.InteropServices.ComTypes.IEnumMoniker = Nothing
            'now, within the ROT, we enumerate all the Monikers.
            prot.EnumRunning(enumMoniker)
            If enumMoniker Is Nothing = False Then
                enumMoniker.Reset()
                Dim pceltFetched As IntPtr = IntPtr.Zero
                Dim rgelt As Runtime.InteropServices.ComTypes.IMoniker() = _
                                   New Runtime.InteropServices.ComTypes.IMoniker(0) {}
                'this command (while loop) iterates through the ROT monikers to get to the moniker we are looking for.
                While enumMoniker.Next(1, rgelt, pceltFetched) = 0
                    Dim DicMoniker As Runtime.InteropServices.ComTypes.IMoniker = rgelt(0)
                    Dim ctx As Runtime.InteropServices.ComTypes.IBindCtx = Nothing
                    ' A fresh bind context is created for each moniker and is required by
                    ' GetDisplayName.
                    CreateBindCtx(0, ctx)
                    If ctx Is Nothing Then Continue While
                    ' If ctx is null, we have nothing to query, so try next.

                    'at this point we fin have our ROT ID string - something like this: '!SolidWorks_PID_14952'
                    Dim DicID As String = String.Empty
                    DicMoniker.GetDisplayName(ctx, Nothing, DicID)

                    'using the ROT Key/Id we can get our running instance of SolidWorks
                    'now we simply connect to our desired ROT instance, based on processid (pid)
                    'this becomes our new and improved ROT/OLE connection into SolidWorks!
                    Dim swFoundObject As Object = Nothing
                    ' GetObject runs for every ROT entry. The name filter and TryCast below keep
                    ' only SldWorks objects whose display name contains SOLIDWORKS.
                    prot.GetObject(DicMoniker, swFoundObject)
                    If InStr(UCase(DicID), "SOLIDWORKS") Then
                        Dim swFoundApp As SldWorks = TryCast(swFoundObject, SldWorks)
                        ' Keys compare case-insensitively, and Add throws on a key that is already
                        ' present.
                        If swFoundApp Is Nothing = False Then lSWObjects.Add(DicID, swFoundApp)
                    End If
                End While
            Else
                ' Nothing is returned here, not an empty list, so every caller that iterates the
                ' result without a check throws.
                Return Nothing
            End If
        Else
            ' Nothing is returned here as well when the ROT itself is unavailable.
            Return Nothing
        End If
        'here we expect to have an assigned SldWorks object to work with...
        Return lSWObjects
    End Function

    '/// <summary>
    '///   Returns a sorted list of running SolidWorks installations at the system level. 
    '/// </summary>
    '/// <returns>A sorted list of installed SolidWorks versions.</returns>
    Private Function GetSolidWorksExePath() As SortedList
        Dim lSWExe As SortedList = New SortedList(StringComparer.OrdinalIgnoreCase)
        Dim i As Integer = 0
        ' i runs from 0 to 20, which probes the registry for versions 2010 through 2030, 21
        ' lookups in all.
        Do
            'SolidWorks higher 2010 identifies itself as a 64-bit application
            'So we will retrieve the appropriate registry branch for the type of operating system
            'And leave checking the SolidWorks install state to the system registry 
            'SolidWorks version 2004 only was releast in 32-bit so install directory and 
            'start commands must be evaluated in the WOW
            Dim rkSW As Microsoft.Win32.RegistryKey
            ' The view follows the operating system, not the process bitness, so a 32-bit process
            ' on a 64-bit OS still reads the 64-bit branch.
            If System.Environment.Is64BitOperatingSystem = True Then
                rkSW = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, _
                                                           Microsoft.Win32.RegistryView.Registry64)
            Else
                rkSW = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, _
                                                           Microsoft.Win32.RegistryView.Registry32)
            End If
            ' D4 keeps the key four digits wide. For example, i = 5 gives "2015" and the path
            ' SOFTWARE\SolidWorks\SOLIDWORKS 2015\Setup.
            Dim SwVersion As String = (2010 + i).ToString("D4")
            Dim SwRegPathForVersion As String = "SOFTWARE\SolidWorks\SOLIDWORKS" & Space(1) & SwVersion & "\Setup"
            Dim SwSubKey As Microsoft.Win32.RegistryKey = rkSW.OpenSubKey(SwRegPathForVersion, False)
            If SwSubKey Is Nothing = False Then
                Dim SwPath As Object = SwSubKey.GetValue("SolidWorks Folder")
                ' The folder value is joined without a separator, so it must end with a path
                ' separator for FileExists to find the executable.
                Dim SwExeFile As String = SwPath & "SldWorks.exe"
                If My.Computer.FileSystem.FileExists(SwExeFile) Then
                    ' Only versions whose executable exists on disk are listed, so a registry key
                    ' left behind without a file is ignored.
                    lSWExe.Add(SwVersion, SwExeFile)
                End If
                SwSubKey.Close()
            End If
            rkSW.Close()
            i = i + 1
        Loop While i <= 20
        Return lSWExe
    End Function

    '// <summary>Is there a visible document open in the current SolidWorks instance?</summary>
    '// <param name="swApp">The SolidWorks.Interop.sldworks.SldWorks reference.</param>
    '// <returns>True if a visible document was found.</returns>
    Public Function VisibleOpenDocumentFoundInSW(ByVal swApp As SldWorks) As Boolean
        'check through all open docs for match then exit
        If swApp Is Nothing = False Then
            ' With zero documents the instance counts as empty without enumerating anything.
            If swApp.GetDocumentCount = 0 Then Return False
            Dim vModelDocs As Object = swApp.GetDocuments
            If vModelDocs Is Nothing = False Then
                For Each vModelDoc As Object In vModelDocs
                    Dim modDoc As ModelDoc2 = TryCast(vModelDoc, ModelDoc2)
                    If modDoc Is Nothing = False Then
                        ' Hidden documents are ignored, so an instance holding only invisible
                        ' documents counts as empty.
                        If modDoc.Visible = True Then
                            Return True
                        End If
                    End If
                Next
            End If
        Else
            Return False
        End If
        Return False
    End Function

    '// <summary>Is the SolidWorks instance matching the version number?</summary>
    '// <param name="swApp">The SolidWorks.Interop.sldworks.SldWorks reference.</param>
    '// <returns>True if the version number equals the requested version number.</returns>
    Public Function IsCorrectVersion(ByVal swApp As SldWorks, ByVal Version As Integer) As Boolean
        ' A Nothing reference never matches.
        If swApp Is Nothing = False Then
            Dim Revision As String = String.Empty
            Dim Build As String = String.Empty
            Dim Branch As String = String.Empty
            swApp.GetBuildNumbers2(Revision, Build, Branch)
            ' -1 (latest version) takes any instance. Else the version's decimal text must occur
            ' in the Revision string as a whole number, so 3 does not match "30.1.0".
            If Version = -1 OrElse System.Text.RegularExpressions.Regex.IsMatch(Revision, "(?<!\d)" & Version & "(?!\d)") Then
                Return True
            End If
        Else
            Return False
        End If
        Return False
    End Function

End Class
