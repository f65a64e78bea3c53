Imports System.Xml, System.Xml.Linq

Partial Public Class CGPX8

    ''' <summary>
    ''' The bounds constants are deliberately inverted: the minimum starts at the largest legal
    ''' value and the maximum at the smallest. This way the first point compared always replaces
    ''' both.
    ''' </summary>
    Public Const MINLAT As Double = 90.0 'Bounds
    Public Const MINLON As Double = 180.0
    Public Const MAXLAT As Double = -90.0
    Public Const MAXLON As Double = -180.0
    ' results of populating metadata/copyright elements

    Public Function MyMetaData(ByRef fname As String, ByRef fileData As GPXdata) As XElement
        ' Both vendor branches emit the same structure, with the timestamp and bounds computed at
        ' call time.
        Select Case fileData.toVendor
            Case "DeLorme"
                ' With namespace declaration
                Return <metadata xmlns="http://www.topografix.com/GPX/1/1">
                           <name><%= fname %></name>
                           <desc><%= """Translated by GPSxl8r - http://ZalneVio.example""" %></desc>
                           <author>
                               <name><%= Xauthor %></name>
                               <email id=<%= XemailId %> domain=<%= XemailDomain %>/>
                               <link href=<%= XlinkHref %>>
                                   <text><%= XlinkText %></text>
                               </link>
                           </author>
                           <copyright author=<%= XcopyName %>>
                               <year><%= XcopyYear %></year>
                           </copyright>
                           <%= get_time() %>
                           <%= get_bounds(fileData) %>
                       </metadata>
            Case Else ' MapSource, and possibly others
                Return <metadata xmlns="http://www.topografix.com/GPX/1/1">
                           <name><%= fname %></name>
                           <desc><%= """Translated by GPSxl8r - http://ZalneVio.example""" %></desc>
                           <author>
                               <name><%= Xauthor %></name>
                               <email id=<%= XemailId %> domain=<%= XemailDomain %>/>
                               <link href=<%= XlinkHref %>>
                                   <text><%= XlinkText %></text>
                               </link>
                           </author>
                           <copyright author=<%= XcopyName %>>
                               <year><%= XcopyYear %></year>
                           </copyright>
                           <%= get_time() %>
                           <%= get_bounds(fileData) %>
                       </metadata>
        End Select
    End Function

    ' these tags must be manually added in XML-compatible fashion, due to presence of T
    ' and due to namespace mumbo-jumbo
    Public Function get_time() As XElement
        ' The time is converted to UTC and formatted with the invariant culture to millisecond
        ' precision. The T and Z are literal characters in the format string, for example
        ' 2021-03-04T05:06:07.089Z.
        Return <time xmlns="http://www.topografix.com/GPX/1/1"><%= Now.ToUniversalTime.ToString("yyyy-MM-ddTHH:mm:ss.fffZ", Globalization.CultureInfo.InvariantCulture) %></time>
    End Function

    Public Function get_bounds(ByRef data As GPXdata) As XElement
        ' Each call resets the max_lat, max_lon, min_lat and min_lon variables, so the result
        ' reflects only the given data. If there are no points at all, the element keeps the
        ' inverted seeds: minlat 90, maxlat -90, minlon 180, maxlon -180.
        max_lat = MAXLAT
        max_lon = MAXLON
        min_lat = MINLAT
        min_lon = MINLON
        ' With a single waypoint at 45, -120, all four bounds become exactly that point.
        For Each w In data.wptColl
            If w.Loc.Lat > max_lat Then max_lat = w.Loc.Lat
            If w.Loc.Lat < min_lat Then min_lat = w.Loc.Lat
            If w.Loc.Lon > max_lon Then max_lon = w.Loc.Lon
            If w.Loc.Lon < min_lon Then min_lon = w.Loc.Lon
        Next
        ' Route points and track points widen the same box, so the bounds cover every kind of
        ' geometry in the file.
        For Each r In data.rteColl
            For Each p As RTEPT In r.RteWptColl
                If p.Loc.Lat > max_lat Then max_lat = p.Loc.Lat
                If p.Loc.Lat < min_lat Then min_lat = p.Loc.Lat
                If p.Loc.Lon > max_lon Then max_lon = p.Loc.Lon
                If p.Loc.Lon < min_lon Then min_lon = p.Loc.Lon
            Next
        Next
        ' Tracks are walked through every segment and then every point within it.
        For Each t In data.trkColl
            For Each s As TRKSEG In t.TrkSegColl
                For Each p As TRKPT In s.TrkPtColl
                    If p.Loc.Lat > max_lat Then max_lat = p.Loc.Lat
                    If p.Loc.Lat < min_lat Then min_lat = p.Loc.Lat
                    If p.Loc.Lon > max_lon Then max_lon = p.Loc.Lon
                    If p.Loc.Lon < min_lon Then min_lon = p.Loc.Lon
                Next
            Next
        Next

        ' The element carries the GPX namespace so it matches the sibling metadata children.
        Return <bounds maxlat=<%= max_lat %> maxlon=<%= max_lon %> minlat=<%= min_lat %> minlon=<%= min_lon %> xmlns="http://www.topografix.com/GPX/1/1"/>
    End Function

    Public Function GetWptExt(ByVal vendor As String, ByVal w As WPT) As XElement
        Select Case vendor
            Case "Garmin"
                ' For Garmin, the waypoint's display mode goes under the gpxx prefix inside a
                ' GPX-namespaced `extensions` element.
                Return <extensions xmlns:gpxx="http://www.garmin.com/xmlschemas/GpxExtensions/v3" xmlns="http://www.topografix.com/GPX/1/1">
                           <gpxx:WaypointExtension>
                               <gpxx:DisplayMode><%= w.DispMode %></gpxx:DisplayMode>
                           </gpxx:WaypointExtension>
                       </extensions>
            Case Else ' MapSource/MapInstall, etc.
                ' Other vendors get an empty `extensions` element, so callers always receive an
                ' element rather than nothing.
                Return <extensions xmlns="http://www.topografix.com/GPX/1/1"></extensions>
        End Select
    End Function

End Class
