Namespace My

    Partial Friend Class MyApplication

        ' Under Mono the finalizers of forms that were never disposed run as the program ends, after
        ' their fonts are gone, and the exception they throw ends the process. Disposing the shown
        ' forms here, while they can still be laid out, leaves none of them to the finalizers.
        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown
            My.Forms.abGPSxl8r = Nothing
            My.Forms.CmtDialog = Nothing
            My.Forms.KeyDialog = Nothing
            My.Forms.WptEdit = Nothing
            My.Forms.MergeWpt = Nothing
            My.Forms.MergeWRT = Nothing
            My.Forms.Prefs = Nothing
            My.Forms.ValidateSet = Nothing
            My.Forms.frmXl8 = Nothing
        End Sub

    End Class

End Namespace
