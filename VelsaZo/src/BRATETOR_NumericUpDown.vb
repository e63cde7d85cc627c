' A NumericUpDown whose mouse wheel moves the value by a settable step instead of the usual
' increment, clamping the result to Minimum and Maximum before assigning it.
Imports System.Windows.Forms

Public Class BRATETOR_NumericUpDown
  Inherits NumericUpDown

  Private m_MouseWheelIncrement As Decimal = 1

  Public Property MouseWheelIncrement() As Decimal
    Get
      Return m_MouseWheelIncrement
    End Get
    Set(ByVal value As Decimal)
      m_MouseWheelIncrement = value
    End Set
  End Property

  Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
    Dim NewValue As Decimal = Value
    ' A Delta of zero counts as a downward step.
    If e.Delta > 0 Then
      NewValue += m_MouseWheelIncrement
    Else
      NewValue -= m_MouseWheelIncrement
    End If

    If NewValue > Maximum Then
      NewValue = Maximum
    ElseIf NewValue < Minimum Then
      NewValue = Minimum
    End If

    Value = NewValue
  End Sub

End Class
