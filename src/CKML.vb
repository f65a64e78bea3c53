' Turns a set of waypoints, routes and tracks held in GPXdata into a KML document and saves it to
' a file. writeKML is the entry point: it derives colours and the icon location from settings,
' orders the waypoints with sortData, then builds one XML literal. That literal's embedded
' expressions emit, in order, waypoint normal styles, highlight styles and style maps, route and
' track line styles, and then the waypoint, route and track folders. Style ids and the styleUrl
' references pointing at them are built from the same pieces, a name plus a counter, so both sides
' must walk the same items in the same order with the counter reset between passes. The Imports
' line makes the KML 2.2 namespace the default for every XML literal and for GetXmlNamespace().
Imports <xmlns="http://www.opengis.net/kml/2.2">
Public Class CKML

    ''' <summary>
    ''' The KML is written only when data.toVendor is "KML"; any other vendor sets log and returns
    ''' Status.ERR without creating the file. log is replaced, not appended to. key and desc form
    ''' the document description, and desc alone also becomes each track's description.
    ''' </summary>
    Public Function writeKML(ByVal gpx8 As ZalneVio.CGPX8, _
                             ByVal data As GPXdata, _
                             ByVal fname As String, _
                             ByRef key As String, _
                             ByRef desc As String, _
                             ByRef log As String) _
                             As ZalneVio.CGPX8.Status

        ' Shared counter passed ByRef into kmlStyle. It numbers the waypoint styles 1, 2, 3 and so
        ' on, and resetI zeroes it before each new pass so that every pass produces the same
        ' numbers.
        Dim count As Single = 0
        Dim pcolor = ""
        Dim tcolor As String = ""
        Dim icolor As String
        Dim ncolor As String
        Dim rcolor As String
        Dim rw As String
        Dim tw As String
        Dim kml_icons As String
        Dim fdir As String = ""
        Dim fnam As String = ""
        Dim fbase As String = ""
        Dim fext As String = ""
        Dim sep As String = "/"
        Dim scheme As String = ""

        Select Case data.toVendor
            Case "KML"
                log = "Writing KML for " & data.toVendor & data.toSetName & vbNewLine

                ' Four aabbggrr colours are built from the colour-name and opacity settings, one
                ' each for icons, labels, routes and tracks; pcolor goes along as kmlColor's
                ' inv_name argument.
                If My.Settings.KML_Color_Auto Then
                    icolor = Me.kmlColor(gpx8, _
                                         My.Settings.KML_Icon_Color, _
                                         My.Settings.KML_Icon_Opacity, _
                                         pcolor)
                    ncolor = Me.kmlColor(gpx8, _
                                         My.Settings.KML_Name_Color, _
                                         My.Settings.KML_Name_Opacity, _
                                         pcolor)
                    rcolor = Me.kmlColor(gpx8, _
                                         My.Settings.KML_Route_Color, _
                                         My.Settings.KML_Route_Opacity, _
                                         pcolor)
                    tcolor = Me.kmlColor(gpx8, _
                                         My.Settings.KML_Track_Color, _
                                         My.Settings.KML_Track_Opacity, _
                                         pcolor)
                Else
                    icolor = Me.kmlColor(gpx8, _
                                         My.Settings.KML_Icon_Color, _
                                         My.Settings.KML_Icon_Opacity, _
                                         pcolor)
                    ncolor = Me.kmlColor(gpx8, _
                                         My.Settings.KML_Name_Color, _
                                         My.Settings.KML_Name_Opacity, _
                                         pcolor)
                    rcolor = Me.kmlColor(gpx8, _
                                         My.Settings.KML_Route_Color, _
                                         My.Settings.KML_Route_Opacity, _
                                         pcolor)
                    tcolor = Me.kmlColor(gpx8, _
                                         My.Settings.KML_Track_Color, _
                                         My.Settings.KML_Track_Opacity, _
                                         pcolor)
                End If
                ' Widths stay as strings and are written unchanged into each LineStyle width
                ' element.
                rw = My.Settings.KML_Route_Width
                tw = My.Settings.KML_Track_Width

                Select Case data.toSetName
                    ' The "KML Google" set uses the Google icon setting as it stands, with no
                    ' colour override.
                    Case "KML Google"
                        kml_icons = My.Settings.KML_Icons_Google
                    Case Else
                        kml_icons = My.Settings.KML_Icons_User
                        ' uriInfo splits the user icon location into parts, and only scheme is
                        ' used below.
                        gpx8.uriInfo(kml_icons, fdir, fnam, fbase, fext, scheme)
                        ' With a coloured icon set, icons are tinted white at the configured
                        ' opacity. The icon prefix becomes the user icon path, then the track
                        ' colour setting, then a separator: a backslash for a FILE scheme,
                        ' otherwise a slash. For example, C:\icons\ with track colour Red gives
                        ' C:\icons\Red\.
                        If My.Settings.KML_Icon_ColoredSet Then
                            icolor = Me.kmlColor(gpx8, _
                                                 "White", _
                                                 My.Settings.KML_Icon_Opacity, _
                                                 pcolor)
                            If scheme = "FILE" Then
                                sep = "\"
                            Else
                                sep = "/"
                            End If
                            kml_icons = My.Settings.KML_Icons_User & My.Settings.KML_Track_Color & sep
                        End If
                End Select

                Dim sdesc As String
                ' key.Length is used as a Boolean, so a non-empty key gives, for example, "K1 -
                ' Hike", while an empty key leaves desc unchanged.
                If key.Length Then
                    sdesc = key & " - " & desc
                Else
                    sdesc = desc
                End If

                ' VB array bounds are upper bounds, so Count - 1 gives exactly one slot per
                ' waypoint. sortData fills and orders the array, and every later pass reads this
                ' one order.
                Dim WA As Array = New WPT(data.wptColl.Count - 1) {}
                Me.sortData(data, WA)
                resetI(count)

                ' The output file name is parsed so that fnam can become the Document name; the
                ' earlier fdir, fbase, fext and scheme values are overwritten.
                gpx8.uriInfo(fname, fdir, fnam, fbase, fext, scheme)

                ' Embedded expressions are added in document order, and the numbering relies on
                ' that order. Each waypoint pass starts at count 0 and kmlStyle increments before
                ' use, so the n, h and map entries of one waypoint end in the same number. Route
                ' and track styles never change count, so their ids end in 0.
                Dim kmlout As XDocument = _
                    <?xml version="1.0" encoding="UTF-8" standalone="no"?>
                    <kml xmlns="http://www.opengis.net/kml/2.2">
                        <!-- KML Translation: gpxl8r - http://gpxl8r.example -->
                        <!-- Author: Alex Sample  Copyright 2013 -->
                        <Document>
                            <name><%= fnam %></name>
                            <description><%= sdesc %></description>
                            <%= From wpt As WPT In WA _
                                Select Me.kmlStyle(gpx8, "n", kml_icons, wpt.XSym, icolor, ncolor, count) %>
                            <%= Me.resetI(count) %>
                            <%= From wpt As WPT In WA _
                                Select Me.kmlStyle(gpx8, "h", kml_icons, wpt.XSym, icolor, ncolor, count) %>
                            <%= Me.resetI(count) %>
                            <%= From wpt As WPT In WA _
                                Select Me.kmlStyle(gpx8, "map", kml_icons, wpt.XSym, icolor, ncolor, count) %>
                            <%= Me.resetI(count) %>
                            <%= From route As RTE In data.rteColl _
                                Select Me.kmlPstyle("rs", route.Name, rcolor, rw, count) %>
                            <%= Me.resetI(count) %>
                            <%= From track As TRK In data.trkColl _
                                Select Me.kmlPstyle("ts", track.Name, tcolor, tw, count) %>
                            <%= Me.resetI(count) %>
                            <%= wrtKMLwpts(gpx8, WA, kml_icons, icolor, tcolor, count) %>
                            <%= wrtKMLrtes(gpx8, data) %>
                            <%= wrtKMLtrks(gpx8, data, desc) %>
                        </Document>
                    </kml>
                ' Save writes the document to fname. No Try surrounds it, so an I/O error
                ' propagates out of writeKML.
                kmlout.Save(fname)
                Return ZalneVio.CGPX8.Status.OK
            Case Else
                log = "Can Only write KML as vendor KML - " + vbNewLine _
                       & data.toSetName + "Not supported."
                Return ZalneVio.CGPX8.Status.ERR
        End Select
    End Function
    ''' <summary>
    ''' This zeroes the caller's counter through ByRef and returns an empty string, so it can sit in
    ''' an XML literal as an embedded expression that adds no visible content.
    ''' </summary>
    Public Function resetI(ByRef reset As Single) As String
        reset = 0
        Return ""
    End Function
    ''' <summary>
    ''' Builds one waypoint style piece chosen by i_style: "n" is the normal style, "h" the
    ''' highlight style, "map" the StyleMap pairing them, and "sUrl" a reference to that map. The id
    ''' suffix is the fnam that uriInfo returns for sym, followed by count after the increment; fnam
    ''' "flag" with count 0 on entry gives "n_flag1". Any other i_style yields an empty metadata
    ''' element.
    ''' </summary>
    Public Function kmlStyle(ByRef gpx8 As ZalneVio.CGPX8, _
                             ByVal i_style As String, _
                             ByVal i_dir As String, _
                             ByVal sym As String, _
                             ByVal icolor As String, _
                             ByVal ncolor As String, _
                             ByRef count As Single) As XElement

        Dim fdir As String = ""
        Dim fnam As String = ""
        Dim fbase As String = ""
        Dim fext As String = ""
        Dim scheme As String = ""

        ' With point output off, every call returns an empty void element and leaves count
        ' unchanged.
        If Not My.Settings.KML_OUT_Points Then
            Return <void xmlns="http://www.opengis.net/kml/2.2"/>
        End If

        gpx8.uriInfo(sym, fdir, fnam, fbase, fext, scheme)
        ' Incrementing before the id is built makes the first waypoint's suffix 1.
        count = count + 1
        Select Case i_style
            Case "n"
                Return <Style id=<%= i_style + "_" & fnam & count.ToString %> xmlns="http://www.opengis.net/kml/2.2">
                           <IconStyle>
                               <color><%= icolor %></color>
                               <scale><%= My.Settings.KML_Icon_Scale %></scale>
                               <Icon>
                                   <href><%= i_dir & sym %></href>
                               </Icon>
                           </IconStyle>
                           <LabelStyle>
                               <color><%= ncolor %></color>
                               <scale><%= My.Settings.KML_Name_Scale %></scale>
                           </LabelStyle>
                       </Style>

            Case "h"
                ' The highlight style differs from the normal one only in its icon scale, which is
                ' 1.2 times the setting, so 1.0 becomes 1.2.
                Return <Style id=<%= i_style + "_" & fnam & count.ToString %> xmlns="http://www.opengis.net/kml/2.2">
                           <IconStyle>
                               <color><%= icolor %></color>
                               <scale><%= My.Settings.KML_Icon_Scale * 1.2 %></scale>
                               <Icon>
                                   <href><%= i_dir & sym %></href>
                               </Icon>
                           </IconStyle>
                           <LabelStyle>
                               <color><%= ncolor %></color>
                               <scale><%= My.Settings.KML_Name_Scale %></scale>
                           </LabelStyle>
                       </Style>
            Case "map"
                ' The pairs point at n_ and h_ ids built from the same fnam and count. Those ids
                ' match only because the map pass walks the waypoints in the same order as the n
                ' and h passes.
                Return <StyleMap id=<%= i_style + "_" & fnam & count.ToString %> xmlns="http://www.opengis.net/kml/2.2">
                           <Pair>
                               <key>normal</key>
                               <styleUrl><%= "#n_" & fnam & count.ToString %></styleUrl>
                           </Pair>
                           <Pair>
                               <key>highlight</key>
                               <styleUrl><%= "#h_" & fnam & count.ToString %></styleUrl>
                           </Pair>
                       </StyleMap>
            Case "sUrl"
                ' Placemarks refer to the StyleMap rather than to n_ or h_, so the normal and
                ' highlight switch follows the map's pairs.
                Return <styleUrl xmlns="http://www.opengis.net/kml/2.2"><%= "#map_" & fnam & count.ToString %></styleUrl>
            Case Else
                Return <metadata xmlns="http://www.opengis.net/kml/2.2"><%= "" %></metadata>
        End Select
    End Function

    ''' <summary>
    ''' Route and track line styles and their references use the id prefix, then the raw route or
    ''' track name, then count. Nothing here changes count, so with count 0 a route named R1 gets id
    ''' rs_R10 and reference #rs_R10.
    ''' </summary>
    Public Function kmlPstyle(ByVal p_style As String, _
                              ByVal base As String, _
                              ByVal pcolor As String, _
                              ByVal width As String, _
                              ByRef count As Single) As XElement

        Select Case p_style
            Case "rs"
                Return <Style id=<%= p_style + "_" & base & count.ToString %> xmlns="http://www.opengis.net/kml/2.2">
                           <LineStyle>
                               <color><%= pcolor %></color>
                               <width><%= width %></width>
                           </LineStyle>
                       </Style>

            Case "ts"
                Return <Style id=<%= p_style + "_" & base & count.ToString %> xmlns="http://www.opengis.net/kml/2.2">
                           <LineStyle>
                               <color><%= pcolor %></color>
                               <width><%= width %></width>
                           </LineStyle>
                       </Style>

            Case "rUrl"
                Return <styleUrl xmlns="http://www.opengis.net/kml/2.2"><%= "#rs_" & base & count.ToString %></styleUrl>
            Case "tUrl"
                Return <styleUrl xmlns="http://www.opengis.net/kml/2.2"><%= "#ts_" & base & count.ToString %></styleUrl>
            Case Else
                Return <metadata xmlns="http://www.opengis.net/kml/2.2"><!--- oops --></metadata>
        End Select
    End Function
    ''' <summary>
    ''' KML tuples are longitude, latitude and an optional altitude. Each tuple ends with a newline,
    ''' which becomes the whitespace between tuples when several are joined.
    ''' </summary>
    Public Function kmlWpt(ByVal Has_ele As Boolean, _
                           ByVal wpt As WPT) As String
        If Has_ele Then
            Return wpt.Loc.Lon.ToString + "," + wpt.Loc.Lat.ToString + "," + _
                    wpt.Ele.ToString & vbNewLine
        Else
            Return wpt.Loc.Lon.ToString + "," + wpt.Loc.Lat.ToString & _
                    vbNewLine
        End If
    End Function
    ''' <summary>
    ''' Same tuple layout as kmlWpt, used for route points.
    ''' </summary>
    Public Function kmlRtePt(ByVal Has_ele As Boolean, _
                             ByVal rtept As RTEPT) As String
        If Has_ele Then
            Return rtept.Loc.Lon.ToString + "," + rtept.Loc.Lat.ToString + "," + _
                    rtept.Ele.ToString & vbNewLine
        Else
            Return rtept.Loc.Lon.ToString + "," + rtept.Loc.Lat.ToString & _
                    vbNewLine
        End If
    End Function
    ''' <summary>
    ''' Adjacent strings in XML content merge into one text node, so a segment's points become a
    ''' single coordinates value separated by newlines.
    ''' </summary>
    Public Function kmlTrkSeg(ByVal Has_ele As Boolean, _
                              ByVal track As TRKSEG) As XElement

        Return <LineString xmlns="http://www.opengis.net/kml/2.2">
                   <coordinates><%= From trkpt As TRKPT In track.TrkPtColl _
                                    Select Me.kmlTrkPt(Has_ele, trkpt) %></coordinates>
               </LineString>
    End Function
    ''' <summary>
    ''' Same tuple layout as kmlWpt, used for track points.
    ''' </summary>
    Public Function kmlTrkPt(ByVal Has_ele As Boolean, _
                            ByVal trkpt As TRKPT) As String
        If Has_ele Then
            Return trkpt.Loc.Lon.ToString + "," + trkpt.Loc.Lat.ToString + "," + _
                    trkpt.Ele.ToString & vbNewLine
        Else
            Return trkpt.Loc.Lon.ToString + "," + trkpt.Loc.Lat.ToString & _
                    vbNewLine
        End If
    End Function
    Public Function kmlColor(ByRef cgpx8 As ZalneVio.CGPX8, _
                               ByVal name As String, _
                               ByRef opacity As Single, _
                               ByRef inv_name As String) As String
        ' Opacity is a 0 to 100 percentage. Above 100 the alpha passes FF: 120 gives 306, which is
        ' written as the three hex digits "132".
        Dim alpha As Integer
        ' KML colours are aabbggrr, so the alpha byte goes in front of the BGR part. Opacity is a
        ' percentage: 100 gives 255 ("FF"), and 50 gives Math.Round(127.5) = 128 ("80"), since
        ' Math.Round rounds halves to even. Alphas below 16 keep a leading zero, so 0 gives "00".
        alpha = CInt(Math.Round(opacity * 2.55))
        Return Hex(alpha).PadLeft(2, "0"c) + cgpx8.getBGR(name, inv_name)
    End Function

    ''' <summary>
    ''' Copies data.wptColl into WA, then reorders it by the first setting that applies: A2Z, then
    ''' Z2A, then Route. With none of them in effect, the collection order is kept. Array.Sort uses
    ''' the WPT type's own comparison.
    ''' </summary>
    Public Sub sortData(ByRef data As GPXdata, ByRef WA As Array)
        Dim i As Integer = 0
        Dim insort As Boolean = True
        Dim inReverse As Boolean = True
        ' One pass copies the waypoints and records whether names never fall (insort) or never
        ' rise (inReverse). The sort settings below use these flags to skip work when the order
        ' already fits. Equal neighbouring names clear neither flag.
        For Each wpt As WPT In data.wptColl
            If i > 0 Then
                If (wpt.Name < WA(i - 1).Name) Then
                    insort = False
                ElseIf (wpt.Name > WA(i - 1).Name) Then
                    inReverse = False
                End If
            End If
            WA(i) = wpt
            i += 1
        Next
        ' A2Z sorts only when a name was found out of ascending order.
        If My.Settings.KML_PMS_A2Z Then
            If Not insort Then
                Array.Sort(WA)
            End If
        ElseIf My.Settings.KML_PMS_Z2A Then
            ' For Z2A, a list that is already descending is left alone. Otherwise it is sorted
            ' ascending, skipped when already ascending, and then reversed. If all names are
            ' equal, both flags stay True and nothing moves.
            If Not inReverse Then
                If Not insort Then
                    Array.Sort(WA)
                End If
                Array.Reverse(WA)
            End If
        ElseIf My.Settings.KML_PMS_Route And data.rteColl.Count Then
            'to sort by default route - first route is used
            'the order of waypoints in rtept is the sort order

            Dim index As Integer
            Dim WA_size As Integer = 0
            ' Only the first route drives the order; the Exit Sub at the end of the loop body
            ' stops after it.
            If data.rteColl.Count > 1 Then
                MsgBox("More than one route in data" + vbNewLine + _
                       "Only first route used in sort", MsgBoxStyle.Exclamation)
            End If
            For Each rt As RTE In data.rteColl

                ' rt_done remembers names already placed, so a route that visits a point twice,
                ' such as a loop ending where it began, moves that waypoint only once. It has
                ' Count + 1 slots because VB sizes arrays by upper bound.
                Dim rt_done As String() _
                    = New String(rt.RteWptColl.Count) {}
                Dim r As Integer = 0
                ' Each new route point name is swapped into the next front slot. With WA = A, B, C
                ' and route C, A, C: C swaps with slot 0, giving C, B, A; A swaps with slot 1,
                ' giving C, A, B; the second C is skipped. Waypoints not on the route follow in
                ' the leftover order.
                For Each rtpt As RTEPT In rt.RteWptColl
                    ' write sorted rteWPT
                    If (Array.IndexOf(rt_done, rtpt.Name)) < 0 Then
                        index = Me.FindRtePt(WA, rtpt.Name)
                        ' A route point with no waypoint of the same name stops the sort after a
                        ' warning and leaves WA partly reordered; writeKML still writes the file.
                        If index < 0 Then
                            MsgBox("KML Route sort ERROR " + vbNewLine + _
                                   "Route Point (" & rtpt.Name & _
                                   ") not found as Way Point!", _
                                   MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If
                        Dim bwpt As WPT = WA(WA_size)
                        WA(WA_size) = WA(index)
                        WA(index) = bwpt
                        WA_size += 1
                        rt_done(r) = rtpt.Name
                        r += 1
                    End If
                Next
                Exit Sub
            Next
        End If

    End Sub
    Public Function wrtKMLheaders(ByVal gpx8 As CGPX8, _
                                  ByVal item As String, _
                                  ByRef wa As Array, _
                                  ByVal iconDir As String, _
                                  ByVal k_Icolor As String, _
                                  ByVal k_Ncolor As String, _
                                  ByVal i As Single) _
                                  As XElement
        If My.Settings.KML_OUT_Points Then
            Return (From wpt As WPT In wa _
                  Select Me.kmlStyle(gpx8, "n", _
                                     iconDir, _
                                     wpt.XSym, _
                                     k_Icolor, k_Ncolor, i))
        Else
            ' With point output off, the result is a single MetaData element carrying a text note.
            Return <MetaData xmlns="http://www.opengis.net/kml/2.2">Waypoint info skipped</MetaData>
        End If
    End Function
    ''' <summary>
    ''' Writes one hidden Placemark per waypoint in WA order. wcount starts from count, which
    ''' writeKML has just zeroed, and each "sUrl" call increments it, so the third placemark refers
    ''' to the map id ending in 3. The caller's count is only copied, and coordinates always include
    ''' elevation.
    ''' </summary>
    Public Function wrtKMLwpts(ByVal gpx8 As CGPX8, _
                               ByRef wa As Array, _
                               ByVal iconDir As String, _
                               ByVal k_Icolor As String, _
                               ByVal k_Tcolor As String, _
                               ByRef count As Single) As XElement

        If My.Settings.KML_OUT_Points Then
            Dim wcount As Single = count

            Return <Folder xmlns="http://www.opengis.net/kml/2.2">
                       <visibility>0</visibility>
                       <name>Waypoints</name>
                       <%= From wpt In wa _
                           Select <Placemark>
                                      <name><%= wpt.Name %></name>
                                      <description><%= wpt.Desc %></description>
                                      <%= Me.kmlStyle(gpx8, "sUrl", iconDir, wpt.XSym, k_Icolor, k_Tcolor, wcount) %>
                                      <Point>
                                          <coordinates><%= Me.kmlWpt(True, wpt) %></coordinates>
                                      </Point>
                                  </Placemark> %>
                       <%= Me.resetI(wcount) %>
                   </Folder>
        Else
            ' The skipped folder still reports the waypoint total, for example "Waypoints skipped
            ' 12".
            Return <Folder xmlns="http://www.opengis.net/kml/2.2">
                       <name>Waypoints skipped <%= wa.GetLength(0) %></name>
                   </Folder>
        End If
    End Function
    ''' <summary>
    ''' Each route becomes its own hidden sub-folder holding one Placemark with a LineString through
    ''' its route points. count stays 0, so the reference #rs_ plus the name plus 0 matches the
    ''' route style written earlier. Elevation is included only where the route's Has_ele is set.
    ''' </summary>
    Public Function wrtKMLrtes(ByRef cgpx As CGPX8, _
                           ByRef Data As GPXdata) As XElement

        Dim count As Single = 0

        If My.Settings.KML_OUT_Routes Then
            ' An empty route collection yields a named placeholder folder instead of an empty
            ' Routes folder.
            If Data.rteColl.Count = 0 Then
                Return <Folder xmlns="http://www.opengis.net/kml/2.2">
                           <name>No Routes</name>
                       </Folder>
            End If

            Return <Folder xmlns="http://www.opengis.net/kml/2.2">
                       <name>Routes</name>
                       <visibility>0</visibility>
                       <%= From route As RTE In Data.rteColl _
                           Select <Folder>
                                      <Placemark>
                                          <name><%= route.Name %></name>
                                          <visibility>0</visibility>
                                          <%= Me.kmlPstyle("rUrl", route.Name, "", "", count) %>
                                          <LineString>
                                              <coordinates><%= From rtept As RTEPT In route.RteWptColl _
                                                               Select Me.kmlRtePt(route.Has_ele, rtept) %><%= Me.resetI(count) %></coordinates>
                                          </LineString>
                                      </Placemark>
                                  </Folder> %>
                   </Folder>
        Else
            Return <Folder xmlns="http://www.opengis.net/kml/2.2">
                       <name>Routes skipped <%= Data.rteColl.Count %></name>
                   </Folder>
        End If
    End Function

    Public Function wrtKMLtrks(ByRef cgpx As CGPX8, _
                          ByRef Data As GPXdata, _
                          ByRef desc As String) As XElement

        Dim count As Single = 0
        Dim dpoint As XElement

        If My.Settings.KML_OUT_Tracks Then
            If Data.trkColl.Count = 0 Then
                Return <Folder xmlns="http://www.opengis.net/kml/2.2">
                           <name>No Tracks</name>
                       </Folder>
            End If

            ' GetXmlNamespace() with no argument returns the default namespace from the Imports
            ' line, so the description lands in the KML namespace. The CDATA keeps the <i> tags as
            ' literal markup rather than escaped text. LINQ to XML copies an element that already
            ' has a parent, so each track's Placemark gets its own copy.
            dpoint = _
                New XElement(GetXmlNamespace() + "description", _
                New XCData("<i>" & desc & "</i>"))

            ' Tracks are visible, and every segment of a track becomes a separate LineString in
            ' that track's Placemark.
            Return <Folder xmlns="http://www.opengis.net/kml/2.2">
                       <name>Tracks</name>
                       <visibility>1</visibility>
                       <%= From track As TRK In Data.trkColl _
                           Select <Folder>
                                      <Placemark>
                                          <name><%= track.Name %></name>
                                          <%= dpoint %>
                                          <visibility>1</visibility>
                                          <%= Me.kmlPstyle("tUrl", track.Name, "", "", count) %>
                                          <%= From tseg As TRKSEG In track.TrkSegColl _
                                              Select Me.kmlTrkSeg(track.Has_ele, tseg) %>
                                          <%= Me.resetI(count) %>
                                      </Placemark>
                                  </Folder> %>
                   </Folder>
        Else
            Return <Folder xmlns="http://www.opengis.net/kml/2.2">
                       <name>Tracks skipped <%= Data.trkColl.Count %></name>
                   </Folder>
        End If
    End Function
    ''' <summary>
    ''' A linear scan by Name over the whole array, read through late binding. It returns the first
    ''' match's index, or -1 when none matches, and sortData treats -1 as a route point without a
    ''' waypoint.
    ''' </summary>
    Public Function FindRtePt(ByRef a As Array, _
                              ByVal rptName As String) As Integer
        For i As Integer = 0 To a.GetUpperBound(0)
            If a(i).Name = rptName Then _
                Return i
        Next
        Return -1
    End Function

End Class
