' Stand-in for the CAD system's interop library (constants). It replaces the real library so that
' the project's code builds and runs here; it holds only the constants the project's code uses.

Namespace SolidWorks.Interop.swconst

    ''' <summary>State of the application's main window.</summary>
    Public Enum swWindowState_e
        swWindowNormal = 0
    End Enum

    ''' <summary>Kind of document passed to OpenDoc6.</summary>
    Public Enum swDocumentTypes_e
        swDocPART = 1
        swDocASSEMBLY = 2
        swDocDRAWING = 3
    End Enum

    ''' <summary>Options of OpenDoc6, combined with Or. The stand-in accepts and ignores them.</summary>
    <Flags>
    Public Enum swOpenDocOptions_e
        swOpenDocOptions_Silent = 1
        swOpenDocOptions_LoadModel = 16
        swOpenDocOptions_OverrideDefaultLoadLightweight = 64
        swOpenDocOptions_LoadLightweight = 128
        swOpenDocOptions_LDR_EditAssembly = 2048
    End Enum

    ''' <summary>Errors returned by OpenDoc6 (0 is no error).</summary>
    Public Enum swFileLoadError_e
        swFileNotFoundError = 2
    End Enum

End Namespace
