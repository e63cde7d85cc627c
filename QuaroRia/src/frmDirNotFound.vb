''' <summary>
''' Dialog with only an Abort button, which closes it with DialogResult Abort.
''' </summary>
Public Class frmDirNotFound

    Private Sub Abort_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Abort_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

End Class
