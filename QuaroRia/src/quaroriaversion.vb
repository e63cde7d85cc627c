' Stores one program version value together with the workstations that refer to it, starting that
' set empty.
Imports System
Imports System.Collections.Generic

Public Class quaroriaversion
    Public Sub New()
        workstations = New HashSet(Of workstation)()
    End Sub

    Public Property QuaroRiaVersionID As Long
    Public Property QuaroRiaVersion_Value As String

    Public Overridable Property workstations As ICollection(Of workstation)

End Class
