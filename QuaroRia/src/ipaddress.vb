''' <summary>
''' Pairs an IP address string with its numeric ID and the linked netachuser records, whose
''' collection starts as an empty set.
''' </summary>
Public Class ipaddress
    Public Sub New()
        netachusers = New HashSet(Of netachuser)
    End Sub

    Public Property IPAddressID As Long
    Public Property IPAddress_Value As String

    Public Overridable Property netachusers As ICollection(Of netachuser)

End Class
