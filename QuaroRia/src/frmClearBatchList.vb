''' <summary>
''' Confirmation dialog whose OK button returns DialogResult Yes and Cancel button returns No, so
''' callers must test Yes/No, not OK/Cancel.
''' </summary>
Public Class frmClearBatchList

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

End Class
