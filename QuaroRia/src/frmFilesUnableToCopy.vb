''' <summary>
''' Dialog whose OK button sets an OK DialogResult, then closes it.
''' </summary>
Public Class frmFilesUnableToCopy

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
