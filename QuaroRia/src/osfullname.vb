' Stores one operating-system full-name value together with the workstations that refer to it,
' starting that set empty.
Imports System
Imports System.Collections.Generic

Public Class osfullname
    Public Sub New()
        workstations = New HashSet(Of workstation)()
    End Sub

    Public Property OSFullNameID As Long
    Public Property OSFullName_Value As String

    Public Overridable Property workstations As ICollection(Of workstation)

End Class
