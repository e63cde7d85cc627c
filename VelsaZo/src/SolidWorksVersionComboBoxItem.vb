''' <summary>
''' Pairs a version's display text with its integer value for a combo box. The constructor converts
''' the integer from a string with CInt, which throws on non-numeric text. ToString shows the text,
''' or empty text when it is Nothing.
''' </summary>
Public Class SolidWorksVersionComboBoxItem

#Region " Properties "
  Public Property SolidWorksVersionText As String
  Public Property SolidWorksVersionInteger As Integer
#End Region

#Region " New "
  Public Sub New(SolidWorksVersionText As String, SolidWorksVersionInteger As String)
    Me.SolidWorksVersionText = SolidWorksVersionText
    Me.SolidWorksVersionInteger = CInt(SolidWorksVersionInteger)
  End Sub
#End Region

#Region " Overrides "
  Public Overrides Function ToString() As String
    If Not (SolidWorksVersionText = String.Empty) Then
      Return SolidWorksVersionText
    Else
      Return String.Empty
    End If
  End Function
#End Region

End Class
