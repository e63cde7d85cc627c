' Stores one operating-system platform value together with the workstations that refer to it,
' starting that set empty.
Imports System
Imports System.Collections.Generic

Public Class osplatform
    Public Sub New()
        workstations = New HashSet(Of workstation)()
    End Sub

    Public Property OSPlatformID As Long
    Public Property OSPlatform_Value As String

    Public Overridable Property workstations As ICollection(Of workstation)

End Class
