''' <summary>
''' The tests check symbol and colour translation, each against a freshly loaded table or form. At
''' form level, Apply fills the waypoint list's third column, the translated count and the target
''' vendor. At data level, transGPX gives routes, tracks and waypoints a colour or symbol and
''' returns OK. The lookups FindSymbolRow, FindSymbolName and getBGR are tested directly. Tests that
''' open a form close it at the end.
''' </summary>
Public Class TranslateTests

    <Fact>
    Public Sub ApplyFillsTheTranslatedSymbolsAndCount()
        Dim main = ApplyInMain("garmin.gpx", 1)
        Assert.Equal({"Campground", "Parking", "Trailhead"}, Column(main.lvWpts, 2))
        Assert.Equal("3", main.tbTrans.Text)
        Assert.Equal("DeLorme", main.tbToVendor.Text)
        main.Close()
    End Sub

    <Fact>
    Public Sub TransGPXGivesMissingColoursAndSymbolsTheDefaultRows()
        Dim table = LoadTable()
        Dim data = ReadFile(table, "delorme.gpx")
        Assert.Equal(CGPX8.Status.OK, table.transGPX(data, 1, 0, ""))
        Dim route As RTE = data.rteColl("Drive")
        Assert.Equal("Magenta", route.XColor)
        Assert.All(route.RteWptColl.Cast(Of RTEPT), Sub(p) Assert.Equal("Waypoint", p.XSym))
        Assert.Equal("Blue", data.trkColl("Walk").XColor)
        Assert.Equal("Red", data.trkColl("Ridge").XColor)
        Assert.Equal({"Scenic Area", "Waypoint"}, data.wptColl.Cast(Of WPT).Select(Function(w) CStr(w.XSym)).ToArray())
        ' Only one item counts as translated, although every route point, track and waypoint was
        ' given a value above.
        Assert.Equal(1, data.translated)
    End Sub

    <Fact>
    Public Sub FindSymbolRowAndNameHandleCaseDefaultEmptyAndUntranslatedRows()
        Dim table = LoadTable()
        Dim translated As Boolean
        Assert.Equal(3, table.FindSymbolRow("CAMPGROUND", 0, CGPX8.SYMtype.WAYPOINT))
        Assert.Equal(2, table.FindSymbolRow("Moose Crossing", 0, CGPX8.SYMtype.WAYPOINT))
        ' The unknown name Moose Crossing lands on row 2, as the unknown Airport does below. Read
        ' in column 3, that row gives Pin with translated False. The uppercase CAMPGROUND still
        ' matched row 3.
        Assert.Equal("Pin", table.FindSymbolName(2, 3, translated))
        Assert.False(translated)

        Dim airport = table.FindSymbolRow("Airport", 0, CGPX8.SYMtype.WAYPOINT)
        Assert.Equal("Pin", table.FindSymbolName(airport, 3, translated))
        Assert.False(translated)

        ' Looked up in column 4, Geocache sits at row 16 and reads back as translated. The
        ' lowercase search from column 0 finds the same row.
        Dim geocache = table.FindSymbolRow("Geocache", 4, CGPX8.SYMtype.WAYPOINT)
        Assert.Equal(16, geocache)
        Assert.Equal("Geocache", table.FindSymbolName(geocache, 4, translated))
        Assert.True(translated)
        Assert.Equal(geocache, table.FindSymbolRow("geocache", 0, CGPX8.SYMtype.WAYPOINT))
    End Sub

    <Fact>
    Public Sub ColourRowsFallBackToTheDefaultRouteAndTrackRows()
        Dim table = LoadTable()
        Dim translated As Boolean
        Dim inverse As String = ""
        Assert.Equal("Magenta", table.FindSymbolName(table.FindSymbolRow("Plaid", 0, CGPX8.SYMtype.ROUTE), 0, translated))
        Assert.Equal("Blue", table.FindSymbolName(table.FindSymbolRow(Nothing, 0, CGPX8.SYMtype.TRACK), 0, translated))
        ' Colours come back in blue-green-red byte order. For example, Goldenrod is DAA520 in RGB
        ' and is returned as 20A5DA. The unknown Plaid falls back to FF00FF.
        Assert.Equal("0000FF", table.getBGR("Red", inverse))
        Assert.Equal("Cyan", inverse)
        Assert.Equal("20A5DA", table.getBGR("Goldenrod", inverse))
        Assert.Equal("FF00FF", table.getBGR("Plaid", inverse))
    End Sub

    <Fact>
    Public Sub TestInSetListsOnlyTheSymbolsThePickedSetLacks()
        Dim main = OpenInMain("delorme.gpx")
        Using answers As New DialogAnswers()
            ' The report should name exactly one missing symbol, Moose Crossing, as its final
            ' line.
            main.btnTestInSet.PerformClick()
            Assert.Contains("The following 1 symbols were not found", answers.Text)
            Assert.EndsWith(vbCrLf & "Moose Crossing" & vbCrLf, answers.Text)
        End Using
        main.Close()
    End Sub
End Class
