''' <summary>
''' Dialog whose single handled button reports OK through DialogResult, then closes without
''' disposing.
''' </summary>
Public Class frmSoftwareUpdate

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
