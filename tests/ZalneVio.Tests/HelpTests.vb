Imports App = ZalneVio.My

Public Class HelpTests

    <Fact>
    Public Sub AboutShowsTheProgramsInformation()
        Dim main = StartMain()
        main.AboutToolStripMenuItem.PerformClick()
        Dim about = App.MyProject.Forms.abGPSxl8r
        Assert.True(about.Visible)
        Dim info = App.MyProject.Application.Info
        Assert.Equal({info.ProductName, "Version " & info.Version.ToString, info.Copyright, info.Description},
                     {about.lblTitle.Text, about.lblVersion.Text, about.lblCopyright.Text, about.lblDescription.Text})
        about.OK_Button.PerformClick()
        Assert.False(about.Visible)
        main.Close()
    End Sub

    <Fact>
    Public Sub HelpLinksHandTheAddressToTheBrowser()
        Dim main = StartMain()
        Dim log = OutFile("iexplore.log")
        ' The addresses each link hands over are read back from the log file named by
        ' IEXPLORE_LOG.
        Environment.SetEnvironmentVariable("IEXPLORE_LOG", log)
        main.PDFToolStripMenuItem.PerformClick()
        main.ZalnevioOrgToolStripMenuItem.PerformClick()
        Dim waited = 0
        ' Both launches finish on their own time, so the loop polls every 100 ms for up to 100
        ' tries, about 10 s, until the log has two lines.
        While (Not File.Exists(log) OrElse File.ReadAllLines(log).Length < 2) AndAlso waited < 100
            Threading.Thread.Sleep(100)
            waited += 1
        End While
        ' Sorting by length puts the longer PDF address first, whichever order the lines were
        ' written in.
        Dim addresses = File.ReadAllLines(log).OrderByDescending(Function(l) l.Length).ToArray()
        Assert.EndsWith("ZalneVio.example/files/GPSxl8r/GPSxl8r.pdf", addresses(0))
        Assert.EndsWith("ZalneVio.example", addresses(1))
        main.Close()
    End Sub

    <Fact>
    Public Sub ExitClosesTheMainWindow()
        Dim main = StartMain()
        main.ExitToolStripMenuItem.PerformClick()
        ' DoEvents processes the pending close before Visible is checked.
        Application.DoEvents()
        Assert.False(main.Visible)
    End Sub
End Class
