''' <summary>
''' Dialog that hands OK or Cancel back to the code that showed it through DialogResult, and shows
''' an information box about moving a license onto this computer when its transfer image is clicked.
''' </summary>
Public Class frmActivateLicense

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
        ' Both buttons close and dispose the form, so an instance can't be shown again after
        ' either one.
        Me.Dispose()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub imgTranferInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgTranferInfo.Click
        MsgBox("If you have a valid license it is possible to transfer it to this computer" & vbNewLine & "Transferring licenses can be done unlimited times", MsgBoxStyle.Information, "Info")
    End Sub

End Class
