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
            ' The show-invalid colour box starts out Magenta.
            Assert.Equal(Drawing.Color.Magenta, prefs.tbShowInvColor.BackColor)
            prefs.btnSetColor.PerformClick()
            prefs.Close()
            Assert.Equal("Green", Settings.KML_Track_Color)
            Assert.False(Settings.KML_Color_Auto)

            main.EditPrefsToolStripMenuItem.PerformClick()
            prefs = App.MyProject.Forms.Prefs
            ' Unchecking the track colour-set box switches the colour list, so its first item
            ' becomes Goldenrod instead of Black.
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
    Public Sub AUnitChangeConvertsTheEditorsElevationWhenItsDepthIsEmpty()
        Dim main = OpenInMain("garmin.gpx")
        ' The editor's default instance is used without being shown. With its depth empty,
        ' switching to metric converts the 100 ft elevation to 30.48 m.
        Dim editor = App.MyProject.Forms.WptEdit
        editor.tbEle.Text = "100"
        editor.tbDepth.Text = ""
        Try
            main.EditPrefsToolStripMenuItem.PerformClick()
            App.MyProject.Forms.Prefs.cbMetric.Checked = True
            App.MyProject.Forms.Prefs.Close()
            Assert.Equal(30.48, CDbl(editor.tbEle.Text), 2)
        Finally
            Settings.Metric = False
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SaveWritesEverySettingForTheNextStart()
        ' The settings provider keeps the saved values under the running program's company.
        Dim folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), Application.CompanyName)
        ' Deleting old user.config files leaves exactly one file after Save. Reload then drops any
        ' values held in memory.
        If Directory.Exists(folder) Then
            For Each old In Directory.GetFiles(folder, "user.config", SearchOption.AllDirectories)
                File.Delete(old)
            Next
        End If
        Settings.Reload()
        Dim before = Settings.KML_Track_Color
        Try
            Settings.KML_Track_Color = "Purple"
            Settings.Save()
            Dim saved = XDocument.Load(Directory.GetFiles(folder, "user.config", SearchOption.AllDirectories).Single())
            Dim values = saved...<setting>.ToDictionary(Function(e) e.@name, Function(e) e.<value>.Single())
            Assert.Equal("Purple", values("KML_Track_Color").Value)
            Assert.Equal(Settings.KML_Icons_Google, values("KML_Icons_Google").Value)
            ' Low_Sym_Order is saved as a string collection with 10 entries.
            Assert.Equal(10, values("Low_Sym_Order")...<string>.Count)
        Finally
            Settings.KML_Track_Color = before
            Settings.Save()
        End Try
    End Sub
End Class
