''' <summary>
''' Pairs an installed UI culture string with its numeric ID and the linked workstations, whose
''' collection starts as an empty set.
''' </summary>
Public Class installeduiculture
    Public Sub New()
        workstations = New HashSet(Of workstation)
    End Sub

    Public Property InstalledUICultureID As Long
    Public Property InstalledUICulture_Value As String

    Public Overridable Property workstations As ICollection(Of workstation)

End Class
