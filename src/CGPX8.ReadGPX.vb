' Loads a GPX file into the caller's GPXdata and returns OK, WARN or ERR along with a text log.
' The XML imports make the GPX 1.1 namespace the default, so every unprefixed literal such as
' <gpx> or <wpt> only matches 1.1 elements; a root in any other namespace shows no version and
' drops into the Lowrance conversion prompt. For a 1.1 file the creator attribute picks a vendor,
' and that vendor then selects which extension elements are read for waypoints, routes and tracks,
' processed in that order. Each item is added inside its own Try, so a failing item is logged and
' skipped while loading continues. Option Strict Off lets attribute and element strings be
' compared with and assigned to numbers directly.
Option Strict Off
Imports <xmlns="http://www.topografix.com/GPX/1/1">
Imports <xmlns:gpxx="http://www.garmin.com/xmlschemas/GpxExtensions/v3">
Imports <xmlns:lowr="http://www.lowrance.com/endura/1/0">
Imports <xmlns:groundspeak="http://www.groundspeak.com/cache/1/0 http://www.groundspeak.com/cache/1/0/cache.xs">
Imports <xmlns:delorme="http://www.delorme.com/schema/gpx_extension">

Partial Public Class CGPX8

    ''' <summary>
    ''' Both data and log are ByRef: items are added to data's collections and log is replaced, not
    ''' appended to, by the first message written. ERR means nothing usable was read; WARN means at
    ''' least one item failed to be added.
    ''' </summary>
    Public Function readGPX(ByRef data As GPXdata, _
                            ByVal fname As String, _
                            ByRef log As String) As Status
        Dim gpxDoc As XDocument
        Dim metadata As String
        Dim tempTrkFile As String
        Dim colnoop As Boolean
        Dim wptError As Integer = 0

        ' Fixed file name in the temp folder: LowConvert writes the converted file here and the
        ' Lowrance reader is given the same path.
        tempTrkFile = IO.Path.Combine(IO.Path.GetTempPath(), "LowFile")
        metadata = ""
        Try
            ' Any load exception, such as a missing file or malformed XML, ends the call with ERR
            ' before anything is added to data.
            gpxDoc = XDocument.Load(fname)
        Catch excpt As Exception
            log = "GPX file failed to load" & vbCrLf & fname
            readGPX = Status.ERR
            Exit Function
        End Try
        ' No version attribute on a 1.1 gpx root, including when the root is in another namespace,
        ' is treated as an older format and the user is asked how to proceed; the modal MsgBox
        ' needs an interactive UI.
        If gpxDoc.<gpx>.@version Is Nothing Then
            Select Case MsgBox("Is this a Lowrance Endura file?", MsgBoxStyle.YesNo, "Old GPX version encountered")
                Case MsgBoxResult.Yes
                    If LowConvert(fname, tempTrkFile) Then 'Convert GPX V1.0 file to V1.1
                        Dim lowr As New Lowrance
                        ' A True result from the Lowrance reader is treated as failure here; on
                        ' False the method falls through to the end and returns OK, since wptError
                        ' is still 0.
                        If lowr.readGPX(gpxDoc, data, Me, tempTrkFile) = True Then
                            MsgBox("Error Reading Lowrance file - Aborting...", MsgBoxStyle.Critical, "GPSxl8r - readGPX")
                            readGPX = Status.ERR
                            Exit Function
                        End If
                    Else 'Failed to Convert GPX V1.0 input file
                        log = "Failure creating 1.1 GPX file from input"
                        ' The EnduraInput setting is cleared whenever the 1.0 to 1.1 conversion
                        ' fails.
                        My.Settings.EnduraInput = False
                        readGPX = Status.ERR
                        Exit Function
                    End If
                Case MsgBoxResult.No
                    log = "GPX version < 1.1 - Aborting"
                    readGPX = Status.ERR
                    Exit Function
            End Select
        Else
            log = "GPX version " & gpxDoc.<gpx>.@version & vbCrLf
            Dim creatorApp As String = gpxDoc.<gpx>.@creator
            ' Select Case True takes the first case whose test is True, so order matters: a
            ' creator containing both "Garmin" and "Lowrance" is tagged Garmin.
            Select Case True
                Case creatorApp.IndexOf("DeLorme") >= 0
                    data.fromVendor = "DeLorme"
                Case creatorApp.IndexOf("Garmin") >= 0 Or creatorApp.IndexOf("MapSource") >= 0
                    data.fromVendor = "Garmin"
                Case creatorApp.IndexOf("Lowrance") >= 0 Or creatorApp.IndexOf("Endura") >= 0 'Lowrance Endura exports this way.
                    data.fromVendor = "Lowrance"
                Case creatorApp.IndexOf("Magellan") >= 0 Or creatorApp.IndexOf("MapSend") >= 0
                    data.fromVendor = "Magellan"
                Case creatorApp.IndexOf("GPSBabel") >= 0
                    data.fromVendor = "GPSBabel"
                Case Else
                    data.fromVendor = "Unknown"
            End Select
            ' A missing metadata element gives Nothing, and an empty one gives "", which also
            ' equals Nothing in VB string comparison; both are logged as having no metadata.
            If gpxDoc.<gpx>.<metadata>.Value = Nothing Then
                log = log & "no MetaData" & vbCrLf
            Else
                log = log & "has Metadata" & vbCrLf
            End If
            ' Builds a count summary for the log; for 3 waypoints, no routes and 1 track it is
            ' "Wpts = 3" and " Tracks = 1", each on its own line.
            If gpxDoc.<gpx>.<wpt>.Count <> 0 Then   'How many waypoints are there?
                metadata = "Wpts = " & gpxDoc.<gpx>.<wpt>.Count & vbCrLf
            End If
            If gpxDoc.<gpx>.<rte>.Count <> 0 Then   'How many routes are there?
                metadata = metadata & " Routes = " & gpxDoc.<gpx>.<rte>.Count & vbCrLf
            End If
            If gpxDoc.<gpx>.<trk>.Count <> 0 Then   'How many tracks are there?
                metadata = metadata & " Tracks = " & gpxDoc.<gpx>.<trk>.Count & vbCrLf
            End If
            log = log & metadata
            Dim wptCounter As Integer = 0
            Dim rteCounter As Integer = 0
            Dim trkSegCounter As Integer = 0
            Dim trkPtCounter As Integer = 0
            Dim isGeocache As Boolean
            Dim geoname As String
            Dim catCached As Integer

            'Read all the waypoints in the file and restore their data into the current WayPoint collection.
            For Each xWpt As XElement In gpxDoc.<gpx>.<wpt>
                wptCounter += 1
                isGeocache = False
                If Len(xWpt.<name>.Value) < 1 Then 'check for zero length waypoint names. delorme puts out an occasional zero length name.
                    'get a name off the symbol..
                    If xWpt.<sym>.Value.Contains("Geocache") Then
                        isGeocache = True
                        Select Case data.fromVendor
                            Case "Delorme"
                                catCached = xWpt.<extensions>.<groundspeak:cache>.<groundspeak:name>.Count
                                geoname = xWpt.<extensions>.<groundspeak:cache>.<groundspeak:name>.Value
                        End Select
                    Else
                        isGeocache = False
                    End If
                End If
                ' Elevations strictly between -1 and 1, e.g. 0.4 or -0.7, are rewritten to 0 in
                ' the loaded document itself, so the constructor below reads the cleaned value.
                If xWpt.<ele>.Value < 1 And xWpt.<ele>.Value > -1 Then
                    xWpt.<ele>.Value = 0  ' eliminate spurious lowrance altitude readings when there are no gpses locked into satellites. gpsxl8r is not going to use any reading less than zero in internal processing.
                End If
                ' A waypoint without a name element gets an empty name, like one with an empty name.
                Dim twpt As New WPT(If(xWpt.<name>.Value, ""), _
                                    xWpt.@lat, _
                                    xWpt.@lon, _
                                    xWpt.<ele>.Value, _
                                    xWpt.<sym>.Value, _
                                    xWpt.<cmt>.Value)
                ' When there is no desc element the comment text is used as the description; with
                ' neither, Desc gets Nothing.
                If xWpt.<desc>.Count <> 0 Then 'does the waypoint have a description?
                    twpt.Desc = xWpt.<desc>.Value
                Else
                    twpt.Desc = xWpt.<cmt>.Value
                End If 'Wpt.Desc
                If xWpt.<depth>.Count <> 0 Then
                    twpt.Depth = xWpt.<depth>.Value
                Else
                    twpt.Depth = 0
                End If 'End If Wpt.Depth
                ' Default display mode; only Garmin input can override it from its
                ' WaypointExtension.
                twpt.DispMode = "SymbolAndName"
                Select Case data.fromVendor
                    Case "Garmin"
                        ' 1-28-16 gpsxl8r update to make sure that donated file doesn't explode when there are no extensions to read.
                        If xWpt.<extensions>.<gpxx:WaypointExtension>.<gpxx:DisplayMode>.Count <> 0 Then
                            twpt.DispMode = xWpt.<extensions>.<gpxx:WaypointExtension>.<gpxx:DisplayMode>.Value
                        End If
                        If xWpt.<extensions>.<gpxx:WaypointExtension>.<gpxx:Depth>.Count <> 0 Then
                            twpt.Depth = xWpt.<extensions>.<gpxx:WaypointExtension>.<gpxx:Depth>.Value
                        End If
                    Case "Lowrance"
                        ' A symbol is built from the Lowrance category and type only when a
                        ' category element exists; otherwise the sym value passed to the
                        ' constructor stays.
                        If xWpt.<extensions>.<lowr:waypoint>.<lowr:category>.Count <> 0 Then 'Lowrance Does not output symbols; build symbol names here.
                            Dim cat As Integer = xWpt.<extensions>.<lowr:waypoint>.<lowr:category>.Value
                            Dim typ As Integer = xWpt.<extensions>.<lowr:waypoint>.<lowr:type>.Value
                            twpt.Sym = Low_Sym(cat, typ)
                        End If
                End Select
                If isGeocache Then
                    data.caches += 1
                End If
                Try 'Try Adding waypoint to the collection.
                    ' The waypoint name is the collection key. Any exception from Add is logged as
                    ' a duplicate name, the waypoint is skipped and the loop moves on.
                    data.wptColl.Add(twpt, twpt.Name)
                Catch ex As Exception
                    wptError += 1
                    log = log & "Failed to add waypoint(" & wptCounter & ") - duplicate name(" & xWpt.<name>.Value & ") sym(" & xWpt.<sym>.Value & ")" & vbCrLf
                    wptError += 1
                End Try
            Next 'each wpt in the input file
            For Each xRte As XElement In gpxDoc.<gpx>.<rte>
                rteCounter += 1
                ' A route without a name element gets a Nothing name, which is also its key when
                ' added at the end.
                Dim tRte As New RTE(xRte.<name>.Value)
                If xRte.<cmt>.Count <> 0 Then
                    tRte.Cmt = xRte.<cmt>.Value
                Else
                    tRte.Cmt = ""
                End If
                If xRte.<desc>.Count <> 0 Then
                    tRte.Desc = xRte.<desc>.Value
                Else
                    ' Like waypoints, the route description falls back to the comment text.
                    tRte.Desc = xRte.<cmt>.Value
                End If
                If xRte.<src>.Count <> 0 Then
                    tRte.Src = xRte.<src>.Value
                Else
                    tRte.Src = ""
                End If
                Select Case data.fromVendor
                    Case "Garmin"
                        If xRte.<extensions>.<gpxx:RouteExtension>.<gpxx:DisplayColor>.Count <> 0 Then
                            tRte.Color = xRte.<extensions>.<gpxx:RouteExtension>.<gpxx:DisplayColor>.Value
                        Else
                            ' Garmin routes lacking a DisplayColor get a default colour looked up
                            ' from mDefRteColorLine.
                            tRte.Color = FindSymbolName(mDefRteColorLine, 0, colnoop)
                        End If
                End Select
                ' Counts every route point, added or not, so the value logged on failure and
                ' passed to Add is the point's position in the source route.
                Dim rteptcounter As Int32 = 0 'running count of rtepoints in a rt.
                For Each xRtept As XElement In xRte.<rtept>
                    Try
                        Dim rp As New RTEPT(xRtept.@lat, xRtept.@lon)
                        ' Only elevations above 1 are kept and mark the route as having elevation;
                        ' 12.5 is stored and sets Has_ele, while 0.8 or a missing ele is stored as
                        ' 0.
                        If xRtept.<ele>.Value > 1 Then
                            tRte.Has_ele = True
                            rp.Ele = xRtept.<ele>.Value
                        Else
                            rp.Ele = 0
                        End If
                        If xRtept.<name>.Count <> 0 Then
                            rp.Name = xRtept.<name>.Value
                        End If
                        If xRtept.<cmt>.Count <> 0 Then
                            rp.Cmt = xRtept.<cmt>.Value
                        End If
                        If xRtept.<sym>.Count <> 0 Then
                            rp.Sym = xRtept.<sym>.Value
                        End If
                        tRte.RteWptColl.Add(rp, rteptcounter)
                    Catch ex As Exception
                        wptError += 1
                        log = log & "Failed to add Rtepoint(" & rteptcounter & ")" & vbCrLf
                        wptError += 1
                    End Try
                    rteptcounter += 1
                Next 'For each rte_pt in the rte record

                'Process rte record
                Try 'add rte to rte collection
                    ' Routes are keyed by name, so a failed Add drops the whole route with all its
                    ' points.
                    data.rteColl.Add(tRte, xRte.<name>.Value)
                Catch ex As Exception
                    wptError += 1
                    log = log & "Failed to add Rte(" & rteCounter & ") - duplicate name(" & xRte.<name>.Value & ") sym(" & xRte.<sym>.Value & ")" & vbCrLf
                    wptError += 1
                End Try

            Next 'For each rte record in file.

            ' The whole track sits in one Try: a failure in its header fields or in the final Add
            ' discards the track. The nested Trys per segment and per point mean a bad point only
            ' loses that point and a bad segment only that segment.
            For Each xTrk As XElement In gpxDoc.<gpx>.<trk>
                Dim tTrk As TRK
                Try
                    tTrk = New TRK(xTrk.<name>.Value)
                    If xTrk.<cmt>.Count <> 0 Then
                        tTrk.Cmt = xTrk.<cmt>.Value
                    End If
                    If xTrk.<desc>.Count <> 0 Then
                        tTrk.Desc = xTrk.<desc>.Value
                    Else
                        tTrk.Desc = xTrk.<cmt>.Value
                    End If
                    Select Case data.fromVendor
                        Case "Garmin"
                            If xTrk.<extensions>.<gpxx:TrackExtension>.<gpxx:DisplayColor>.Count <> 0 Then
                                tTrk.Color = xTrk.<extensions>.<gpxx:TrackExtension>.<gpxx:DisplayColor>.Value
                            End If
                        ' DeLorme track colours come from a delorme:color element directly under
                        ' extensions rather than from a Garmin-style TrackExtension.
                        Case "DeLorme"
                            If xTrk.<extensions>.<delorme:color>.Count <> 0 Then
                                tTrk.Color = xTrk.<extensions>.<delorme:color>.Value
                            End If
                    End Select
                    ' trkSegCounter and trkPtCounter are never reset per track, so logged indexes
                    ' count across all tracks in the file.
                    For Each xSeg As XElement In xTrk.<trkseg>
                        Try
                            Dim tSeg As New TRKSEG
                            For Each xTrkpt As XElement In xSeg.<trkpt>
                                Try
                                    Dim tTrkpt As New TRKPT(xTrkpt.@lat, xTrkpt.@lon)
                                    ' Same rule as for route points: elevations of 1 or less
                                    ' become 0, and any higher value marks the track as having
                                    ' elevation.
                                    If xTrkpt.<ele>.Value > 1 Then
                                        tTrk.Has_ele = True
                                        tTrkpt.Ele = xTrkpt.<ele>.Value
                                    Else
                                        tTrkpt.Ele = 0
                                    End If
                                    tSeg.TrkPtColl.Add(tTrkpt)
                                Catch ex As Exception
                                    wptError += 1
                                    log = log & "Failed to add Trackpoint(" & trkPtCounter & ")" & vbCrLf
                                    wptError += 1
                                End Try
                                trkPtCounter += 1
                            Next
                            tTrk.TrkSegColl.Add(tSeg)
                        Catch ex As Exception
                            wptError += 1
                            log = log & "Failed to add TrackSegment(" & trkSegCounter & ")" & vbCrLf
                            wptError += 1
                        End Try
                        trkSegCounter += 1

                    Next

                    ' Tracks are keyed by name, like routes; the track is built completely before
                    ' being added, so a failed Add leaves no partial track in data.
                    data.trkColl.Add(tTrk, xTrk.<name>.Value)
                Catch ex As Exception
                    wptError += 1
                    log = log & "Failed to add Track - duplicate name(" & xTrk.<name>.Value & vbCrLf
                    wptError += 1
                End Try
            Next
        End If
        ' With Option Strict Off the Integer is tested as a Boolean: any nonzero count from a
        ' caught failure gives WARN; otherwise OK.
        If wptError Then
            Return Status.WARN
        Else
            Return Status.OK
        End If
    End Function
End Class
