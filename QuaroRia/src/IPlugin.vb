Namespace Global.PluginInterface
    ''' <summary>
    ''' Contract the plug-in loader imports. It has no members: nothing calls one.
    ''' </summary>
    Public Interface IPlugin
    End Interface
End Namespace
