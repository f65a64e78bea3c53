' Builds GPX 1.1 route, track and waypoint elements as VB XML literals, so each unprefixed element
' lands in the GPX namespace from the Imports line. Vendor extensions come from gpx8's Get*Ext
' methods, keyed on data.toVendor, and are placed right after the name, or after sym for
' waypoints. The Gpxx variants differ from the plain ones only by declaring the gpxx prefix on the
' root element. PlainWptToXElement is the one builder that reads neither data nor gpx8.
Imports System.Xml.Linq
Imports <xmlns="http://www.topografix.com/GPX/1/1">

Partial Public Class CGPX8

    ''' <summary>
    ''' For output only, and only to specified Vendors. Interaction between
    ''' source and destination may involve the generating of new extensions,
    ''' derived from the source extensions. All Vendor specific extensions
    ''' are output under the xmlns:gpxx prefix
    ''' </summary>
    Partial Friend Class XElementBuilder

#Region "Declarations and Initialisation of members. All are set automatically and should not be addressed"
        ''' <summary>
        ''' data and gpx8 must be set before any To XElement function runs, because data.toVendor
        ''' and gpx8 choose and build the extensions.
        ''' </summary>
        Public data As GPXdata
        Public gpx8 As CGPX8
#End Region
#Region "Functions"
#Region "To XElement"

        ''' <summary>
        ''' The xmlns:gpxx declaration on rte lets gpxx-prefixed extension children share one prefix
        ''' declaration at the route level instead of each carrying its own.
        ''' </summary>
        Public Function GpxxRteToXElement(route As RTE) As XElement
            ' Each route point gets only lat, lon, ele and name, in the enumeration order of
            ' RteWptColl; an empty collection adds no rtept elements at all.
            Return _
                <rte xmlns:gpxx="http://www.delorme.com/schema/gpx_extension">
                    <name><%= route.Name %></name>
                    <%= gpx8.GetRteExt(data.toVendor, route) %>
                    <%= From pt As RTEPT In route.RteWptColl
                        Select <rtept lat=<%= pt.Loc.Lat %> lon=<%= pt.Loc.Lon %>>
                                   <ele><%= pt.Ele %></ele>
                                   <name><%= pt.Name %></name>
                               </rtept> %>
                </rte>
        End Function

        ''' <summary>
        ''' Same as TrkToXElement except for the gpxx prefix declaration on the trk root.
        ''' </summary>
        Public Function GpxxTrkToXElement(track As TRK) As XElement
            ' One trkseg is emitted per segment and one trkpt per point, each with only lat, lon
            ' and ele; a segment with no points still yields an empty trkseg.
            Return _
                <trk xmlns:gpxx="http://www.delorme.com/schema/gpx_extension">
                    <name><%= track.Name %></name>
                    <%= gpx8.GetTrkExt(data.toVendor, track) %>
                    <%= From seg As TRKSEG In track.TrkSegColl
                        Select <trkseg>
                                   <%= From pt As TRKPT In seg.TrkPtColl
                                       Select <trkpt lat=<%= pt.Loc.Lat %> lon=<%= pt.Loc.Lon %>>
                                                  <ele><%= pt.Ele %></ele>
                                              </trkpt> %>
                               </trkseg> %>
                </trk>
        End Function

        ''' <summary>
        ''' The parameter is Object, so Loc, Ele, Name, Cmt, Desc and XSym resolve by late binding
        ''' at run time; the CType to WPT throws InvalidCastException for any argument that is not a
        ''' WPT.
        ''' </summary>
        Public Function WptToXElement(waypoint As Object) As XElement
            ' The extension element, if any, follows sym; a Nothing result from GetWptExt adds no
            ' content.
            Return _
                <wpt lat=<%= waypoint.Loc.Lat %> lon=<%= waypoint.Loc.Lon %>>
                    <ele><%= waypoint.Ele %></ele>
                    <name><%= waypoint.Name %></name>
                    <cmt><%= waypoint.Cmt %></cmt>
                    <desc><%= waypoint.Desc %></desc>
                    <sym><%= waypoint.XSym %></sym>
                    <%= gpx8.GetWptExt(data.toVendor, CType(waypoint, WPT)) %>
                </wpt>
        End Function

        Public Function RteToXElement(route As RTE) As XElement
            Return _
                <rte>
                    <name><%= route.Name %></name>
                    <%= gpx8.GetRteExt(data.toVendor, route) %>
                    <%= From pt As RTEPT In route.RteWptColl
                        Select <rtept lat=<%= pt.Loc.Lat %> lon=<%= pt.Loc.Lon %>>
                                   <ele><%= pt.Ele %></ele>
                                   <name><%= pt.Name %></name>
                               </rtept> %>
                </rte>
        End Function

        Public Function TrkToXElement(track As TRK) As XElement
            Return _
                <trk>
                    <name><%= track.Name %></name>
                    <%= gpx8.GetTrkExt(data.toVendor, track) %>
                    <%= From seg As TRKSEG In track.TrkSegColl
                        Select <trkseg>
                                   <%= From pt As TRKPT In seg.TrkPtColl
                                       Select <trkpt lat=<%= pt.Loc.Lat %> lon=<%= pt.Loc.Lon %>>
                                                  <ele><%= pt.Ele %></ele>
                                              </trkpt> %>
                               </trkseg> %>
                </trk>
        End Function

        ''' <summary>
        ''' Needs no vendor state, so it can run before data and gpx8 are set.
        ''' </summary>
        Public Function PlainWptToXElement(waypoint As Object) As XElement
            ' The explicit xmlns repeats the imported default namespace, so the output namespace
            ' is unchanged.
            Return _
                <wpt lat=<%= waypoint.Loc.Lat %> lon=<%= waypoint.Loc.Lon %> xmlns="http://www.topografix.com/GPX/1/1">
                    <ele><%= waypoint.Ele %></ele>
                    <name><%= waypoint.Name %></name>
                    <cmt><%= waypoint.Cmt %></cmt>
                    <desc><%= waypoint.Desc %></desc>
                    <sym><%= waypoint.XSym %></sym>
                </wpt>
        End Function
#End Region
#End Region

    End Class

End Class
