Imports <xmlns:g="http://www.topografix.com/GPX/1/1">
Imports <xmlns:gpxx="http://www.garmin.com/xmlschemas/GpxExtensions/v3">
Imports <xmlns:delorme="http://www.delorme.com/schema/gpx_extension">
Imports <xmlns:k="http://www.opengis.net/kml/2.2">

Public Class SaveTests

    ''' <summary>
    ''' Applying set 1 and saving must write the DeLorme creator, the translated symbols, the
    ''' element order of each waypoint, and DeLorme colours for the route and track.
    ''' </summary>
    <Fact>
    Public Sub SaveWritesTheTranslatedSymbolsForTheOutVendor()
        Dim main = ApplyInMain("garmin.gpx", 1)
        Dim target = OutFile("saved.gpx")
        ' The target path answers the save file dialog.
        Using New DialogAnswers(target)
            main.btnSave.PerformClick()
        End Using
        Dim doc = XDocument.Load(target)
        Assert.Equal("Delorme", doc.Root.@creator)
        Assert.Equal({"Campground", "Parking", "Trailhead"}, doc...<g:wpt>.<g:sym>.Select(Function(s) s.Value).ToArray())
        Assert.Equal({"ele", "name", "cmt", "desc", "sym"}, doc...<g:wpt>.First().Elements().Select(Function(e) e.Name.LocalName).ToArray())
        Assert.Equal({"DarkRed", "Cyan"}, doc...<delorme:color>.Select(Function(s) s.Value).ToArray())
        Assert.Equal(3, doc...<g:trkpt>.Count)
        main.Close()
    End Sub

    <Theory>
    <InlineData(0, False, "saved.gpx")>
    <InlineData(1, True, "saved_Wpt.gpx saved_Rte.gpx saved_Trk.gpx")>
    <InlineData(2, False, "saved.gpx")>
    <InlineData(2, True, "saved_Wpt.gpx saved_Rte.gpx saved_Trk.gpx")>
    <InlineData(3, False, "saved.gpx")>
    Public Sub WriteGPXWritesEachVendorsLayout(outSet As Integer, split As Boolean, files As String)
        Dim table = LoadTable()
        Dim data = ReadFile(table, "garmin.gpx")
        ' Symbols are translated from set 0 to the chosen output set before writing.
        table.transGPX(data, 0, outSet, "")
        Settings.WRT_DeLorme = split
        Settings.WRT_Endura = split
        Dim target = OutFile("saved.gpx")
        ' OutFile deletes any earlier file, so every document loaded below must come from this
        ' write.
        Dim names = files.Split(" "c).Select(Function(n) OutFile(n)).ToArray()
        Try
            Assert.Equal(CGPX8.Status.OK, table.writeGPX(data, target.Replace("/", "\"), ""))
        Finally
            ' The split switches are reset so that other tests write single files.
            Settings.WRT_DeLorme = False
            Settings.WRT_Endura = False
        End Try
        Dim docs = names.Select(Function(n) XDocument.Load(n)).ToArray()
        Dim all = docs.SelectMany(Function(d) d.Root.Elements()).ToArray()
        Assert.Equal(3, all.Where(Function(e) e.Name.LocalName = "wpt").Count)
        Assert.Equal(1, all.Where(Function(e) e.Name.LocalName = "rte").Count)
        Assert.Equal(1, all.Where(Function(e) e.Name.LocalName = "trk").Count)
        Select Case outSet
            Case 0
                Assert.Equal({"Campground", "Parking Area", "Trail Head"}, docs(0)...<g:sym>.Select(Function(s) s.Value).ToArray())
                Assert.Equal(3, docs(0)...<gpxx:DisplayMode>.Count)
                Assert.Equal({"DarkRed", "Cyan"}, docs(0)...<gpxx:DisplayColor>.Select(Function(s) s.Value).ToArray())
            Case 2
                Assert.Equal("1.0", docs(0).Root.@version)
                ' For set 2 the three waypoints all carry category 3.
                Dim categories = docs(0).Descendants().Where(Function(e) e.Name.LocalName = "category")
                Assert.Equal({"3", "3", "3"}, categories.Select(Function(e) e.Value).ToArray())
            Case 3
                Assert.Equal("Magellan UDS library", docs(0).Root.@creator)
                Assert.Equal({"Camping", "Parking", "Trail Head"}, docs(0)...<g:sym>.Select(Function(s) s.Value).ToArray())
        End Select
    End Sub

    <Fact>
    Public Sub SaveAsKmlWritesStylesAndPlacemarkFolders()
        ' Set 5 writes KML. The save dialog takes the path, then the comment dialog and then the
        ' key dialog are answered in that order.
        Dim main = ApplyInMain("garmin.gpx", 5)
        Dim target = OutFile("saved.kml")
        Dim comment As Action(Of Form) = Sub(f)
                                             DirectCast(f, CmtDialog).rtbComment.Text = "Weekend"
                                             DirectCast(f, CmtDialog).OK_Button.PerformClick()
                                         End Sub
        Dim key As Action(Of Form) = Sub(f)
                                         DirectCast(f, KeyDialog).rtbKey.Text = "Trip"
                                         DirectCast(f, KeyDialog).OK_Button.PerformClick()
                                     End Sub
        Using New DialogAnswers(target, comment, key)
            main.btnSave.PerformClick()
        End Using
        Dim doc = XDocument.Load(target)
        ' The document description joins the key and the comment with " - ".
        Assert.Equal("Trip - Weekend", doc...<k:Document>.<k:description>.Value)
        Assert.Equal(Settings.KML_Icons_Google & "campground.png", doc...<k:Style>.<k:IconStyle>.<k:Icon>.<k:href>.First.Value)
        Assert.Equal({"Waypoints", "Routes", "Tracks"}, doc...<k:Document>.<k:Folder>.<k:name>.Select(Function(n) n.Value).ToArray())
        Assert.Equal({"Camp", "Lot", "Start"}, doc...<k:Folder>.First.<k:Placemark>.<k:name>.Select(Function(n) n.Value).ToArray())
        Assert.Equal("<i>Weekend</i>", doc...<k:Placemark>.Last.<k:description>.Value)
        Assert.Equal(3 * 3, doc...<k:Style>.Count - 2 + doc...<k:StyleMap>.Count)
        ' Track and route line colours are written as eight hex digits in styles named after the
        ' track or route.
        Assert.Equal("FFFFFF00", doc...<k:Style>.Where(Function(s) s.@id = "ts_Hike0").<k:LineStyle>.<k:color>.Value)
        Assert.Equal("FF0000FF", doc...<k:Style>.Where(Function(s) s.@id = "rs_Loop0").<k:LineStyle>.<k:color>.Value)
        main.Close()
    End Sub

    <Theory>
    <InlineData("A2Z", "Camp Lot Start")>
    <InlineData("Z2A", "Start Lot Camp")>
    <InlineData("Route", "Lot Start Camp")>
    <InlineData("None", "Start Camp Lot")>
    Public Sub KmlPlacemarksFollowTheSortOrderAndOutputSwitches(order As String, names As String)
        ' Moving Start in front of Camp makes the collection order Start, Camp, Lot. "None" keeps
        ' that order, and "Route" follows the route's point order, Lot, Start, Camp.
        Dim table = LoadTable()
        Dim data = ReadFile(table, "garmin.gpx")
        Dim start As WPT = data.wptColl("Start")
        data.wptColl.Remove("Start")
        data.wptColl.Add(start, "Start", "Camp")
        table.transGPX(data, 0, 5, "")
        data.toSetName = "KML Google"
        Settings.KML_PMS_A2Z = order = "A2Z"
        Settings.KML_PMS_Z2A = order = "Z2A"
        Settings.KML_PMS_Route = order = "Route"
        Settings.KML_PMS_None = order = "None"
        ' With track output off, the third folder is named for the one track it skipped.
        Settings.KML_OUT_Tracks = False
        Dim target = OutFile("sorted.kml")
        Try
            Assert.Equal(CGPX8.Status.OK, New CKML().writeKML(table, data, target, "", "", ""))
        Finally
            Settings.KML_PMS_A2Z = True
            Settings.KML_PMS_Z2A = False
            Settings.KML_PMS_Route = False
            Settings.KML_PMS_None = False
            Settings.KML_OUT_Tracks = True
        End Try
        Dim doc = XDocument.Load(target)
        Dim folders = doc...<k:Document>.<k:Folder>.ToArray()
        Assert.Equal(names, String.Join(" ", folders(0).<k:Placemark>.<k:name>.Select(Function(n) n.Value)))
        Assert.Equal("Tracks skipped 1", folders(2).<k:name>.Value)
    End Sub
End Class
