Imports App = ZalneVio.My

Public Class StartTests

    <Fact>
    Public Sub StartReadsTheTableAndListsItsSets()
        ' StartMain copies the table into the per-user folder, and the main window reads it from
        ' there. ValidateSet's list shows the set names in table order.
        Dim main = StartMain()
        Assert.Equal(Application.UserAppDataPath & "\Default.txt", main.tbXfile.Text)
        Assert.Equal({"Garmin Standard", "DeLorme Topo", "Lowrance Endura", "Magellan Explorist",
                      "GPSBabel Standard", "KML Google", "KML User"},
                     App.MyProject.Forms.ValidateSet.lbValSet.Items.Cast(Of String).ToArray())
        main.Close()
    End Sub

    <Fact>
    Public Sub ReadXlateFileRefusesAMissingOrInvalidTable()
        Dim log As String = ""
        Dim table As New CGPX8
        ' A missing file returns ERR and logs "not found". A GPX file given as the default table
        ' is refused as invalid.
        Assert.Equal(CGPX8.Status.ERR, table.ReadXlateFile(DataFile("none.txt"), log))
        Assert.Contains("not found", log)

        Settings.DefaultFile = DataFile("garmin.gpx")
        table = New CGPX8
        Assert.Equal(CGPX8.Status.ERR, table.ReadXlateFile(table.FileName, log))
        Assert.Contains("Invalid Translation file", log)
    End Sub

    <Fact>
    Public Sub ReadXlateFileReadsTheTableItIsGiven()
        Dim copy = OutFile("Other.txt")
        ' Renaming Explorist in a copy of the shipped table shows whether the table was read from
        ' the path given, both directly and through FileName.
        File.WriteAllText(copy, File.ReadAllText(DataFile("../Default.txt")).Replace("Explorist", "Triton"))
        Dim log As String = ""
        Dim table As New CGPX8
        Assert.Equal(CGPX8.Status.OK, table.ReadXlateFile(copy, log))
        Assert.Contains("Magellan Triton", table.VendorSet)
        Dim named As New CGPX8 With {.FileName = copy}
        Assert.Equal(CGPX8.Status.OK, named.ReadXlateFile(named.FileName, log))
        Assert.Contains("Magellan Triton", named.VendorSet)
    End Sub
End Class
