' Describes one user account with contact details, login statistics, activity-timer settings and
' optional country and license links, plus the user's workstation links and IP addresses.
Imports System
Imports System.Collections.Generic

Public Class netachuser
    Public Sub New()
        ' Both collections start empty, so workstations and addresses can be added at once without
        ' first checking for Nothing.
        Me.netachuser_workstation = New HashSet(Of netachuser_workstation)()
        ipaddresses = New HashSet(Of ipaddress)()
    End Sub

    Public Property UserID As Long
    Public Property FirstName As String
    Public Property LastName As String
    Public Property ZipCode As String
    Public Property Email As String
    Public Property Password As String
    Public Property TelephoneNumber As String
    Public Property TelephoneNumber2 As String
    Public Property CompanyName As String
    Public Property Address As String
    Public Property City As String
    Public Property CountryID As Nullable(Of Long)
    Public Property UserAddedOnDate As Nullable(Of Date)
    Public Property LoginCount As Nullable(Of Integer)
    ''' <summary>
    ''' LicenseID is nullable, so a user can exist with no license id set at all.
    ''' </summary>
    Public Property LicenseID As Nullable(Of Long)
    Public Property DateLastLogin As Nullable(Of Date)
    Public Property LastActiveDateTime As Nullable(Of Date)
    ''' <summary>
    ''' UseActivityTimer and ActivityInterval are both nullable, so a caller must handle Nothing in
    ''' either one before using the timer settings.
    ''' </summary>
    Public Property UseActivityTimer As Nullable(Of Boolean)
    Public Property ActivityInterval As Nullable(Of Integer)

    Public Overridable Property country As country
    Public Overridable Property license As license
    Public Overridable Property netachuser_workstation As ICollection(Of netachuser_workstation)
    Public Overridable Property ipaddresses As ICollection(Of ipaddress)

End Class
