' Holds one license record: its start and expiry dates, trial flags, login statistics and
' requested type, with links to two license types and to the users that carry it.
Imports System
Imports System.Collections.Generic

Public Class license
    Public Sub New()
        ' The set starts empty, so users can be added without a Nothing check; adding the same
        ' user object twice keeps a single entry.
        netachusers = New HashSet(Of netachuser)()
    End Sub

    Public Property LicenseID As Long
    ''' <summary>
    ''' Each Nullable field holds Nothing when no value is stored, so callers must check HasValue
    ''' before reading Value.
    ''' </summary>
    Public Property LicenseStartDate As Nullable(Of Date)
    Public Property LicenseExpireDate As Nullable(Of Date)
    Public Property TrialMode As Nullable(Of Boolean)
    Public Property TrialPeriodUsed As Nullable(Of Boolean)
    Public Property DateLastLogin As Nullable(Of Date)
    Public Property LoginCount As Nullable(Of Integer)
    Public Property LicenseTypeID As Nullable(Of Long)
    Public Property LicenseTypeID_Requested As Nullable(Of Long)

    Public Overridable Property quarorialicensetype As quarorialicensetype
    Public Overridable Property quarorialicensetype1 As quarorialicensetype
    Public Overridable Property netachusers As ICollection(Of netachuser)

End Class
