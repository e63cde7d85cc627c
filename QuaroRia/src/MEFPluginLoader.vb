' Loads plugins from the assemblies in a folder with MEF: the constructor builds a directory
' catalog, wraps it in a container and composes this object, which fills Plugins with the exported
' IPlugin parts it finds.
Imports System.ComponentModel.Composition
Imports System.ComponentModel.Composition.Hosting

Public Class MEFPluginLoader
    <ImportMany()> Public Property Plugins As IEnumerable(Of PluginInterface.IPlugin)
    Private _Container As CompositionContainer

    Public Sub New(path As String)
        Dim directoryCatalog As New DirectoryCatalog(path)
        Dim aggregateCatalog = New AggregateCatalog({directoryCatalog})
        _Container = New CompositionContainer(aggregateCatalog)
        ' Plugins stays Nothing until this call has run, so code that reads it must not run before
        ' the constructor finishes.
        AttributedModelServices.ComposeParts(_Container, Me)
    End Sub
End Class
