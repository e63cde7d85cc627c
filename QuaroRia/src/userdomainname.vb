''' <summary>
''' Pairs an ID and domain-name text with a set of linked workstations.
''' </summary>
Public Class userdomainname
    Public Property UserDomainNameID As Long


    Public Property UserDomainName_Value As String
    Public Overridable Property workstations As ICollection(Of workstation) = New HashSet(Of workstation)

End Class
