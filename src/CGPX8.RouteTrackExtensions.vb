Partial Public Class CGPX8
    ''' <summary>
    ''' Any vendor string not matched below gets an empty extensions element rather than Nothing, so
    ''' callers can always add the result.
    ''' </summary>
    Public Function GetTrkExt(ByVal vendor As String, ByVal t As TRK) As XElement
        Select Case vendor
            Case "DeLorme"
                '  <trkseg>
                '  <trkpt lat="46.570758" lon="8.304048">
                '    <ele>2094.00</ele>
                'END DeLorme TRKPTs

                Return <extensions xmlns:delorme="http://www.delorme.com/schema/gpx_extension" xmlns="http://www.topografix.com/GPX/1/1">
                           <delorme:color><%= t.XColor %></delorme:color>
                       </extensions>
            Case "Garmin"
                '  <trkseg>
                '  <trkpt lat="46.570758" lon="8.304048">
                '    <ele>2094.00</ele>
                ' &lt;extensions&gt;&lt;gpxx:TrackExtension&gt;&lt;gpxx:DisplayColor&gt;DarkRed&lt;/gpxx:DisplayColor&gt;&lt;/gpxx:TrackExtension&gt;&lt;/extensions&gt;
                'END garmin TRKPTs

                Return <extensions xmlns:gpxx="http://www.garmin.com/xmlschemas/GpxExtensions/v3" xmlns="http://www.topografix.com/GPX/1/1">
                           <gpxx:TrackExtension>
                               <gpxx:DisplayColor><%= t.XColor %></gpxx:DisplayColor>
                           </gpxx:TrackExtension>
                       </extensions>
            Case Else
                ' something else
                Return <extensions xmlns="http://www.topografix.com/GPX/1/1"></extensions>
        End Select
    End Function

    Public Function getTrkPts(ByVal vendor As String, ByVal Track_Has_ele As Boolean, ByVal data As TRKSEG) As XElement
        ' user needs to call  .Add(getTrkPts(vendor, t.Ele <> Double.MinValue, d))

        ' The flag applies to the whole segment. Either every point gets an ele element or none
        ' does, and no single point's value is checked.
        If (Track_Has_ele = True) Then
            ' The ele element comes before time because the GPX schema sequence requires that
            ' order. An empty TrkPtColl gives an empty trkseg.
            Return <trkseg xmlns="http://www.topografix.com/GPX/1/1">
                       <%= From c As TRKPT In data.TrkPtColl
                           Select <trkpt lat=<%= c.Loc.Lat %> lon=<%= c.Loc.Lon %>>
                                      <ele><%= c.Ele %></ele>
                                      <time><%= c.Time %></time>
                                  </trkpt> %>
                   </trkseg>
        Else
            ' This branch is the same as the one above, except that it leaves out ele.
            Return <trkseg xmlns="http://www.topografix.com/GPX/1/1">
                       <%= From c As TRKPT In data.TrkPtColl
                           Select <trkpt lat=<%= c.Loc.Lat %> lon=<%= c.Loc.Lon %>>
                                      <time><%= c.Time %></time>
                                  </trkpt> %>
                   </trkseg>
        End If
    End Function

    ''' <summary>
    ''' produces per-vendor GPX extensions for the per-route element 
    ''' an extensions element comprises one or more extensions, each from a different vendor (Garmin, Lowrance, etc.)
    ''' </summary>
    ''' <param name="vendor"></param>
    ''' <param name="r"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetRteExt(ByVal vendor As String, ByVal r As RTE) As XElement
        Select Case vendor
            Case "Garmin"
                '   <extensions>
                '   <gpxx:RouteExtension>
                '   <gpxx:IsAutoNamed>false</gpxx:IsAutoNamed>
                '   <gpxx:DisplayColor>DarkMagenta</gpxx:DisplayColor>
                '   </gpxx:RouteExtension>
                '   </extensions>

                Return <extensions xmlns:gpxx="http://www.garmin.com/xmlschemas/GpxExtensions/v3" xmlns="http://www.topografix.com/GPX/1/1">
                           <gpxx:RouteExtension>
                               <gpxx:IsAutoNamed>false</gpxx:IsAutoNamed>
                               <gpxx:DisplayColor><%= r.XColor %></gpxx:DisplayColor>
                           </gpxx:RouteExtension>
                       </extensions>
            Case "DeLorme"
                '  <rte>
                '  <rtept lat="46.570758" lon="8.304048">
                '    <ele>2094.00</ele>
                'END DeLorme RTEPTs

                Return <extensions xmlns:delorme="http://www.delorme.com/schema/gpx_extension" xmlns="http://www.topografix.com/GPX/1/1">
                           <delorme:color><%= r.XColor %></delorme:color>
                       </extensions>

            ' Lowrance gets the same empty element as the default case. It is listed separately so
            ' it stays a known vendor.
            Case "Lowrance"
                ' simply return an empty namespace gpx extension
                Return <extensions xmlns="http://www.topografix.com/GPX/1/1"></extensions>
            Case Else
                ' this is the case of a "don't know - so don't care" vendor string.
                ' simply return an empty namespace gpx extension
                Return <extensions xmlns="http://www.topografix.com/GPX/1/1"></extensions>
        End Select

    End Function

End Class
