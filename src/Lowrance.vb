' Reads Lowrance or Endura GPX files into a GPXdata and writes GPXdata back out as GPX 1.0 with
' Endura waypoint extensions. readGPX loads the file, checks the creator attribute, and moves each
' waypoint into data.wptColl, turning Endura category and type codes into a symbol through CGPX8.
' writeLow builds XML literals from the waypoint, route and track collections. A setting decides
' whether it writes one file or separate waypoint, route and track files. CGPX8 supplies metadata,
' route and track point elements and symbol mapping in both directions. The default 1.1 namespace
' import sets the namespace of the unprefixed names in the read queries and in the loadGPX
' placeholder.
Imports System.IO
Imports System.Xml
Imports System.Xml.Linq
Imports <xmlns="http://www.topografix.com/GPX/1/1">
Imports <xmlns:endura="http://www.lowrance.com/endura/1/0">

Public Class Lowrance

    ''' <summary>
    ''' Returns True when the file cannot be loaded or was not made by Lowrance or Endura, and False
    ''' once its waypoints have been read; gpxIn is left holding whatever document was loaded.
    ''' </summary>
    Public Function readGPX(ByRef gpxIn As XDocument, ByRef data As GPXdata, ByRef gpx8 As CGPX8, ByVal fname As String) As Boolean
        Dim vendor As String
        Dim wptCount As Integer
        Try
            gpxIn = XDocument.Load(fname)
        Catch ex As Exception
            Return True
        End Try
        ' The attribute axis yields Nothing when gpx has no creator attribute, which the next line
        ' treats as a file that is not handled.
        vendor = gpxIn.<gpx>.@creator
        If vendor Is Nothing Then Return True
        ' A case-sensitive substring test, so a creator such as "Lowrance iFinder" or "Endura
        ' Sync" is accepted.
        If vendor.IndexOf("Lowrance") >= 0 Or vendor.IndexOf("Endura") >= 0 Then
            data.fromVendor = "Lowrance"
        Else
            Return True
        End If

        Dim waypt As WPT

        For Each xWpt In gpxIn.<gpx>.<wpt>
            wptCount = wptCount + 1
            ' An elevation strictly between -1 and 1 is written back as 0 in the loaded document
            ' before use; for example 0.4 becomes 0, while exactly 1 or -1 is kept.
            If CDbl(xWpt.<ele>.Value) < 1 And _
                CDbl(xWpt.<ele>.Value) > -1 Then
                xWpt.<ele>.Value = 0
            End If

            waypt = New WPT(xWpt.<name>.Value, _
                          CDbl(xWpt.@lat), _
                          CDbl(xWpt.@lon), _
                          CDbl(xWpt.<ele>.Value), _
                          xWpt.<sym>.Value, _
                          xWpt.<cmt>.Value)
            ' Count serves as the condition, so any non-zero number of desc elements counts as
            ' present; without one, the comment text doubles as the description.
            If xWpt.<desc>.Count Then
                waypt.Desc = xWpt.<desc>.Value
            Else
                waypt.Desc = xWpt.<cmt>.Value
            End If
            If xWpt.<depth>.Count Then
                waypt.Depth = xWpt.<depth>.Value
            Else
                waypt.Depth = 0
            End If
            waypt.DispMode = "SymbolAndName"
            ' Only a waypoint with a category goes through the category and type conversion.
            If xWpt.<extensions>.<endura:waypoint>.<endura:category>.Count Then
                ' Category and type text are converted with CInt outside any Try, so non-numeric
                ' text ends the whole read with an exception.
                Dim c As Integer = CInt(xWpt.<extensions>.<endura:waypoint>.<endura:category>.Value)
                Dim t As Integer = CInt(xWpt.<extensions>.<endura:waypoint>.<endura:type>.Value)
                waypt.Sym = gpx8.Low_Sym(c, t)
            End If
            Try
                ' The collection is keyed by waypoint name; a second waypoint with the same name
                ' makes Add throw, and the empty Catch drops it, so the first one wins.
                data.wptColl.Add(waypt, xWpt.<name>.Value)
            Catch ex As Exception
            End Try
        Next xWpt
        Return False
    End Function

    ''' <summary>
    ''' Writes either three files beside fname or fname itself, and reports what it wrote through
    ''' log; it returns Status.OK on every path that does not throw.
    ''' </summary>
    Public Function writeLow(ByVal gpx8 As CGPX8, _
                             ByVal data As GPXdata, _
                             ByVal fname As String, _
                             ByRef log As String) As CGPX8.Status
        Dim gpxOut As XDocument
        Dim fnam As String = ""
        Dim fpath, ftitle, fext, fout, finfo As String

        If My.Settings.WRT_Endura Then
            ftitle = ""
            fpath = ""
            fext = ""
            fout = ""
            finfo = ""
            ' uriInfo fills the path, name, title, extension and info strings from fname through
            ' its ByRef arguments; the Endura file names are built from fpath, ftitle and fext.
            gpx8.uriInfo(fname, fpath, fnam, ftitle, fext, finfo)
            If data.wptColl.Count Then
                ' With fpath "C:\data", ftitle "trip" and fext "gpx", this gives
                ' "C:\data\trip_Wpt.gpx".
                fout = fpath & "\" & ftitle & "_Wpt." & fext
                log = "Writing GPX Waypoint file " & fout & " as Endura" & vbCrLf
                ' Unlike the single-file form below, waypoints written here carry no cmt or desc
                ' elements.
                gpxOut = <?xml version="1.0" encoding="UTF-8" standalone="no"?>
                         <gpx version="1.0" creator="Endura" xmlns:xsi="http://www.w3.org/2001/XMLSchema-instance" xmlns="http://www.topografix.com/GPX/1/0" xsi:schemaLocation="http://www.topografix.com/GPX/1/0 http://www.topografix.com/GPX/1/0/gpx.xsd http://www.lowrance.com/endura/1/0 http://www.lowrance.com/endura/1/0/endura.xsd">
                             <%= gpx8.MyMetaData(ftitle & "_Wpt." & fext, data) %>
                             <%= From waypt In data.wptColl
                                 Select <wpt lat=<%= waypt.Loc.Lat %> lon=<%= waypt.Loc.Lon %>>
                                            <ele><%= waypt.Ele %></ele>
                                            <name><%= waypt.Name %></name>
                                            <%= LowWptExt(gpx8, waypt) %>
                                        </wpt> %>
                         </gpx>
                gpxOut.Save(fout)
            End If

            ' log is only appended to here, so when there are no waypoints the route message lands
            ' after whatever text the caller passed in.
            If data.rteColl.Count Then
                fout = fpath & "\" & ftitle & "_Rte." & fext
                log &= "Writing GPX Route file as Endura" & vbCrLf
                gpxOut = <?xml version="1.0" encoding="UTF-8" standalone="no"?>
                         <gpx version="1.0" creator="Endura" xmlns:xsi="http://www.w3.org/2001/XMLSchema-instance" xmlns="http://www.topografix.com/GPX/1/0" xsi:schemaLocation="http://www.topografix.com/GPX/1/0 http://www.topografix.com/GPX/1/0/gpx.xsd http://www.lowrance.com/endura/1/0 http://www.lowrance.com/endura/1/0/endura.xsd http://www.groundspeak.com/cache/1/0 http://www.groundspeak.com/cache/1/0/cache.xsd">
                             <%= gpx8.MyMetaData(ftitle & "_Rte." & fext, data) %>
                             <%= From route As RTE In data.rteColl
                                 Select <rte>
                                            <name><%= route.Name %></name>
                                            <%= From rtept As RTEPT In route.RteWptColl
                                                Select gpx8.getRtePt("Lowrance", route.Has_ele, rtept) %>
                                        </rte> %>
                         </gpx>
                gpxOut.Save(fout)
            End If

            ' Each track's name is written as both its name and its desc.
            If data.trkColl.Count Then
                fout = fpath & "\" & ftitle & "_Trk." & fext
                log &= "Writing GPX Track file as Endura" & vbCrLf
                gpxOut = <?xml version="1.0" encoding="UTF-8" standalone="no"?>
                         <gpx version="1.0" creator="Endura" xmlns:xsi="http://www.w3.org/2001/XMLSchema-instance" xmlns="http://www.topografix.com/GPX/1/0" xsi:schemaLocation="http://www.topografix.com/GPX/1/0 http://www.topografix.com/GPX/1/0/gpx.xsd">
                             <%= gpx8.MyMetaData(ftitle & "_Trk." & fext, data) %>
                             <%= From track As TRK In data.trkColl
                                 Select <trk>
                                            <name><%= track.Name %></name>
                                            <desc><%= track.Name %></desc>
                                            <%= From trackseg As TRKSEG In track.TrkSegColl
                                                Select gpx8.getTrkPts("Lowrance", track.Has_ele, trackseg) %>
                                        </trk> %>
                         </gpx>
                gpxOut.Save(fout)
            End If
        Else
            ' Every collection goes into one document saved at fname; an empty collection adds no
            ' elements, so the file then holds only the metadata.
            log = "Writing GPX as Endura" & vbCrLf
            gpxOut = <?xml version="1.0" encoding="UTF-8" standalone="no"?>
                     <gpx version="1.0" creator="Endura" xmlns:xsi="http://www.w3.org/2001/XMLSchema-instance" xmlns="http://www.topografix.com/GPX/1/0" xsi:schemaLocation="http://www.topografix.com/GPX/1/0 http://www.topografix.com/GPX/1/0/gpx.xsd">
                         <%= gpx8.MyMetaData(fnam, data) %>
                         <%= From waypt In data.wptColl
                             Select <wpt lat=<%= waypt.Loc.Lat %> lon=<%= waypt.Loc.Lon %>>
                                        <ele><%= waypt.Ele %></ele>
                                        <name><%= waypt.Name %></name>
                                        <cmt><%= waypt.Cmt %></cmt>
                                        <desc><%= waypt.Desc %></desc>
                                        <%= LowWptExt(gpx8, waypt) %>
                                    </wpt> %>
                         <%= From route As RTE In data.rteColl
                             Select <rte>
                                        <name><%= route.Name %></name>
                                        <%= From rtept As RTEPT In route.RteWptColl
                                            Select gpx8.getRtePt("Lowrance", route.Has_ele, rtept) %>
                                    </rte> %>
                         <%= From track As TRK In data.trkColl
                             Select <trk>
                                        <name><%= track.Name %></name>
                                        <desc><%= track.Name %></desc>
                                        <%= From trackseg As TRKSEG In track.TrkSegColl
                                            Select gpx8.getTrkPts("Lowrance", track.Has_ele, trackseg) %>
                                    </trk> %>
                     </gpx>
            gpxOut.Save(fname)
        End If
        Return CGPX8.Status.OK
    End Function

    ''' <summary>
    ''' Builds the Endura extensions block for one waypoint; both codes stay "0" unless GetEnduraSym
    ''' replaces them through its ByRef arguments.
    ''' </summary>
    Public Function LowWptExt(ByRef gpx8 As CGPX8, ByVal w As WPT) As XElement
        Dim ncat As String = "0"
        Dim ntyp As String = "0"
        gpx8.GetEnduraSym(w, ncat, ntyp)

        Return <extensions>
                   <endura:waypoint>
                       <endura:category><%= ncat %></endura:category>
                       <endura:type><%= ntyp %></endura:type>
                   </endura:waypoint>
               </extensions>

    End Function

    ''' <summary>
    ''' Always returns a document: the loaded file, or an empty gpx root when loading fails, so
    ''' callers can query it without a Nothing check.
    ''' </summary>
    Public Function loadGPX(ByRef fname As String) As XDocument
        Dim gpxIn As XDocument
        ' The unprefixed gpx element here takes the imported GPX 1.1 default namespace, so queries
        ' written with the same imports find this root.
        Dim gpxTmp As XDocument = <?xml version="1.0" encoding="UTF-8" standalone="no"?>
                                  <gpx></gpx>
        gpxIn = gpxTmp
        Try
            gpxIn = XDocument.Load(fname)
        Catch ex As Exception
            Return gpxIn
        End Try

        Return gpxIn

    End Function


End Class
