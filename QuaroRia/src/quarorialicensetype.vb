' Describes a license type with its name, product text and yearly price, which is held as a
' string, and keeps two separate collections of licenses that refer to it.
Imports System
Imports System.Collections.Generic

Public Class quarorialicensetype
    Public Sub New()
        licenses = New HashSet(Of license)()
        ' licenses1 is a second, independent set, and like the first it starts empty.
        licenses1 = New HashSet(Of license)()
    End Sub

    Public Property QuaroRiaLicenseTypeID As Long
    Public Property QuaroRiaLicenseType_Value As String
    Public Property ProductDetails As String
    Public Property YearLicensePrice As String

    Public Overridable Property licenses As ICollection(Of license)
    Public Overridable Property licenses1 As ICollection(Of license)

End Class
