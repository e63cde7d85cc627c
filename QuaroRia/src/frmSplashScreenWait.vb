''' <summary>
''' Sealed form whose Load handler runs no code, so loading adds nothing.
''' </summary>
Public NotInheritable Class frmSplashScreenWait

    Private Sub frmSplashScreenWait_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
