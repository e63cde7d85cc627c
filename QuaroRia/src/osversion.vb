''' <summary>
''' OS version and its workstations; the constructor starts workstations as an empty set.
''' </summary>
Public Class osversion
    Public Sub New()
        workstations = New HashSet(Of workstation)()
    End Sub

    Public Property OSVersionID As Long
    Public Property OSVersion_Value As String

    Public Overridable Property workstations As ICollection(Of workstation)

End Class
