''' <summary>
''' A Label that shows status messages on a light sky-blue background and reverts to "Ready" on
''' white. The timed SetStatusText stops the label's timer, sets its period from the enum and
''' restarts it, so a newer message resets the countdown. The Tick handler restores "Ready" and
''' stops the timer, so it fires only once. The fixed interval, also named Progress, leaves the
''' timer stopped, so the message stays until ClearStatusText or another timed call. Normal means
''' 3000 ms and Error means 5000 ms, and every method swallows exceptions.
''' </summary>
Public Class StatusLabel
  Inherits Label

#Region " New "

  Sub New()
    StatusTimer = New Timer
  End Sub

#End Region

#Region " Global Variables "

  WithEvents StatusTimer As Timer

#End Region

#Region " Public Methods "

  Public Sub SetStatusText(ByVal Value As String)
    Try
      Text = Value
      BackColor = Color.LightSkyBlue
    Catch ex As Exception
    End Try
  End Sub

  Public Sub SetStatusText(ByVal Value As String, ByVal Interval As Interval_e)
    Try
      StatusTimer.Stop()
      If Not Interval = Interval_e.fixed Then
        Select Case Interval
          Case Interval_e.milliseconds_500
            StatusTimer.Interval = 500
          Case Interval_e.milliseconds_1000
            StatusTimer.Interval = 1000
          Case Interval_e.milliseconds_3000
            StatusTimer.Interval = 3000
          Case Interval_e.milliseconds_5000
            StatusTimer.Interval = 5000
          Case Interval_e.milliseconds_10000
            StatusTimer.Interval = 10000
        End Select
        StatusTimer.Start()
      End If
      SetStatusText(Value)
    Catch ex As Exception
    End Try
  End Sub

  Public Sub ClearStatusText()
    Try
      Text = "Ready"
      BackColor = Color.White
    Catch ex As Exception
    End Try
  End Sub

  Private Sub ClearStatusText(sender As Object, e As EventArgs) Handles StatusTimer.Tick
    Try
      Text = "Ready"
      BackColor = Color.White
      StatusTimer.Stop()
    Catch ex As Exception
    End Try
  End Sub

#End Region

  Enum Interval_e As Integer
    milliseconds_500
    milliseconds_1000
    milliseconds_3000
    milliseconds_5000
    milliseconds_10000
    fixed
    Normal = milliseconds_3000
    Progress = fixed
    [Error] = milliseconds_5000
  End Enum
End Class
