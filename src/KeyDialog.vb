''' <summary>
''' OK trims the key text before closing with DialogResult.OK, so callers read rtbKey without
''' surrounding whitespace; Cancel closes with DialogResult.Cancel.
''' </summary>
Public Class KeyDialog

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        rtbKey.Text = rtbKey.Text.Trim()
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
