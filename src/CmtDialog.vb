''' <summary>
''' Modal dialog that closes with an OK or Cancel result, trimming the comment text only on OK.
''' </summary>
Public Class CmtDialog

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' Trimmed before closing, so anything reading the box afterwards sees no leading or
        ' trailing whitespace.
        rtbComment.Text = rtbComment.Text.Trim()
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
