''' <summary>
''' Dialog that closes with DialogResult.Yes when Next is clicked or DialogResult.Cancel when Cancel
''' is clicked, so the caller can branch on which button was used.
''' </summary>
Public Class frmRequestLicense
    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        DialogResult = DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
