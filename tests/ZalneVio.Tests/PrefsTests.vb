Imports App = ZalneVio.My

Public Class PrefsTests

    <Fact>
    Public Sub SetColorIsSavedOnCloseAndCancelKeepsTheOldValue()
        Dim main = OpenInMain("garmin.gpx")
        Dim before = Settings.KML_Track_Color
        Try
            main.EditPrefsToolStripMenuItem.PerformClick()
            Dim prefs = App.MyProject.Forms.Prefs
            Assert.Equal("Black", prefs.lbPathColor.Items(0))
            prefs.cbColorAuto.Checked = False
            prefs.rbtnSETtrack.Checked = True
            prefs.lbPathColor.SelectedItem = "Green"
            Assert.Equal(Drawing.Color.Magenta, prefs.tbShowInvColor.BackColor)
            prefs.btnSetColor.PerformClick()
            prefs.Close()
            Assert.Equal("Green", Settings.KML_Track_Color)
            Assert.False(Settings.KML_Color_Auto)

            main.EditPrefsToolStripMenuItem.PerformClick()
            prefs = App.MyProject.Forms.Prefs
            prefs.cbCsetTrack.Checked = False
            Assert.Equal("Goldenrod", prefs.lbPathColor.Items(0))
            prefs.rbtnSETtrack.Checked = True
            prefs.lbPathColor.SelectedIndex = 0
            prefs.btnSetColor.PerformClick()
            prefs.btnCancel.PerformClick()
            Assert.Equal("Green", Settings.KML_Track_Color)
        Finally
            Settings.KML_Track_Color = before
            Settings.KML_Color_Auto = True
            Settings.KML_CSS_Trk = True
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SavedSettingsAreReadBackAtTheNextStart()
        Dim before = Settings.KML_Track_Color
        Try
            Settings.KML_Track_Color = "Purple"
            Assert.Equal(10, Settings.Low_Sym_Order.Count)
            Settings.Save()
            Settings.Reload()
            Assert.Equal("Purple", Settings.KML_Track_Color)
            Assert.Equal(10, Settings.Low_Sym_Order.Count)
            Assert.Equal(1, Settings.ToSet)
        Finally
            Settings.KML_Track_Color = before
            Settings.Save()
        End Try
    End Sub
End Class
