''' <summary>
''' Records one workstation's identity (computer name, user name, disk ID, board and software
''' serials) and the date it was added. Each of the seven nullable ID fields other than
''' WorkstationID sits beside a matching Overridable reference property. An example is
''' UserDomainNameID with userdomainname, whose own workstations set holds workstation objects. The
''' netachuser_workstation collection starts as an empty set rather than Nothing.
''' </summary>
Public Class workstation
    Public Property WorkstationID As Long
    Public Property WorkStationAddedOnDate As Nullable(Of Date)

    Public Property ComputerName As String
    Public Property UserName As String
    Public Property DiskID As String
    Public Property MotherBoardSerial As String
    Public Property SolidWorksSerial As String
    Public Property SolidWorksVersionID As Nullable(Of Long)
    Public Property UserDomainNameID As Nullable(Of Long)
    Public Property InstalledUICultureID As Nullable(Of Long)
    Public Property OSVersionID As Nullable(Of Long)
    Public Property OSPlatformID As Nullable(Of Long)
    Public Property OSFullNameID As Nullable(Of Long)
    Public Property QuaroRiaVersionID As Nullable(Of Long)
    Public Overridable Property installeduiculture As installeduiculture
    Public Overridable Property netachuser_workstation As ICollection(Of netachuser_workstation) = New HashSet(Of netachuser_workstation)
    Public Overridable Property quaroriaversion As quaroriaversion
    Public Overridable Property osfullname As osfullname
    Public Overridable Property osplatform As osplatform
    Public Overridable Property osversion As osversion
    Public Overridable Property solidworksversion As solidworksversion
    Public Overridable Property userdomainname As userdomainname
End Class
