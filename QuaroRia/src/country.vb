''' <summary>
''' Country value and its users; new records start netachusers as an empty set.
''' </summary>
Public Class country
    Public Sub New()
        netachusers = New HashSet(Of netachuser)()
    End Sub

    Public Property CountryID As Long
    Public Property Country_Value As String

    Public Overridable Property netachusers As ICollection(Of netachuser)

End Class
