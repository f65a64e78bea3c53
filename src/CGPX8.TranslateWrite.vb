' Translates GPX data between vendor conventions and writes it back out as GPX 1.1. LowConvert
' rewrites the version markers in a GPX 1.0 file's second line so the file reads as 1.1. transGPX
' maps track colors and waypoint and route symbols from one column of the symbol table to another,
' and stores the target vendor name in data.toVendor. writeGPX branches on that vendor to build
' XML-literal documents through an XElementBuilder, or hands the data to the Lowrance writer, so
' transGPX must run first. Option Strict Off lets the Integer collection counts below act directly
' as If conditions.
Option Strict Off
Option Explicit On

Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization

Partial Public Class CGPX8

    ' Low Convert, if no 1.1, make it so
    Public Function LowConvert(ByVal in_file As String, ByVal out_file As String) As Boolean
        ' Stays True unless any step below throws, including opening either file.
        Dim ret As Boolean = True

        Try
            Using sr As StreamReader = File.OpenText(in_file)

                Dim input As String
                Using sw As StreamWriter = New StreamWriter(out_file)
                    ' The first line, normally the XML declaration, is copied through unchanged.
                    input = sr.ReadLine()
                    sw.WriteLine(input)
                    input = sr.ReadLine
                    'begin processing the xml
                    input = input.Replace("1.0", "1.1")
                    ' Only this second line, normally the gpx root tag, is rewritten, and Replace
                    ' changes every match on it; for example version="1.0" and .../GPX/1/0 become
                    ' version="1.1" and .../GPX/1/1.
                    input = input.Replace("/1/0", "/1/1")
                    ' The rewritten second line is written on the first pass, then each later line
                    ' is copied verbatim until ReadLine returns Nothing at end of file.
                    Do While Not (input Is Nothing)
                        sw.WriteLine(input)
                        input = sr.ReadLine
                    Loop

                End Using
            End Using
        Catch

            ' Any failure ends up here, including a file with fewer than two lines, where Replace
            ' is called on Nothing; the caller only learns False.
            ret = False
        End Try

        Return ret
    End Function

    Function transGPX(ByRef data As GPXdata, ByVal fromSet As Integer, ByVal toSet As Integer, ByRef log As String) As Status
        Dim symRow As Integer
        Dim results As String = ""
        Dim Xlated As Boolean
        Dim noxlat As Integer
        ' The vendor name is read from the symbol table's vendor row in the target column, and
        ' writeGPX later selects its output format from this value.
        data.toVendor = FindSymbolName(mVendorLine, toSet, Xlated)
        ' Each lookup finds a row by the source value in the fromSet column, then reads the name
        ' in another column of that row, so an entry keeps its row across vendors.
        For Each track In data.trkColl
            ' bring in all the tracks, convert with symbols
            symRow = FindSymbolRow(track.Color, fromSet, SYMtype.TRACK)
            ' For KML the track color comes from column 0 instead of the target column, and it is
            ' also passed to Prefs.SetColors along with this object.
            If data.toVendor = "KML" Then
                ' \trk[name='%1']/XColor
                track.XColor = FindSymbolName(symRow, 0, Xlated)
                Prefs.SetColors(track.XColor, Me)
            Else
                track.XColor = FindSymbolName(symRow, toSet, Xlated)
            End If
        Next

        For Each wpt In data.wptColl
            ' bring in all the waypoints
            ' \wpt[name='%1']/XSym
            symRow = FindSymbolRow(wpt.sym, fromSet, SYMtype.WAYPOINT)
            ' Xlated is reused for every lookup, but waypoints are the only items whose lookups
            ' update data.translated.
            wpt.XSym = FindSymbolName(symRow, toSet, Xlated)
            If Xlated Then
                ' Counts the waypoint symbols that FindSymbolName reported as translated.
                data.translated += 1
            End If
        Next

        For Each route In data.rteColl
            ' bring in all the routes
            ' \rte[name='%1']/XColor
            symRow = FindSymbolRow(route.Color, fromSet, SYMtype.ROUTE)
            route.XColor = FindSymbolName(symRow, toSet, Xlated)
            ' Route points are looked up in the waypoint table, so they get the same symbol names
            ' as standalone waypoints.
            For Each rpt As RTEPT In route.RteWptColl
                ' bring in all of the route waypoint symbols
                ' \rte[name='%1']/rtept[name='%1']/XSym
                symRow = FindSymbolRow(rpt.Sym, fromSet, SYMtype.WAYPOINT)
                rpt.XSym = FindSymbolName(symRow, toSet, Xlated)
            Next
        Next

        ' see if we should set the color for KML
        If My.Settings.KML_Color_Auto AndAlso results.Length Then
            ' When the colored icon set is on, the icon color is fixed to White, while the name,
            ' route and track colors take the results value.
            If My.Settings.KML_Icon_ColoredSet Then
                My.Settings.KML_Icon_Color = "White"
            Else
                My.Settings.KML_Icon_Color = results
            End If
            My.Settings.KML_Name_Color = results
            getBGR(results, My.Settings.KML_Route_Color)
            My.Settings.KML_Track_Color = results
        End If

        If noxlat Then
            Return Status.WARN
        Else
            Return Status.OK
        End If
    End Function

    ' GPX to GPX translation
    Function writeGPX(ByVal data As GPXdata, ByVal fname As String, ByRef log As String) As Status
        Dim Path As String = ""    'output file's parent directory
        Dim cname As String = ""   'output file's name
        Dim baseName As String = ""   'output file's name without extension
        Dim ExtN As String = ""    'output file name extention
        Dim uriType As String = ""
        Dim save_file As String
        ' One builder shared by every branch, holding the data and this object for the element
        ' conversions.
        Dim builder As New XElementBuilder With {.data = data, .gpx8 = Me}
        ' Splits fname into the directory, file name, base name, extension and uri type used to
        ' name the split DeLorme files.
        uriInfo(fname, Path, cname, baseName, ExtN, uriType)

        ' The vendor string comes from transGPX, so it must match one of these labels exactly or
        ' the Else case returns ERR.
        Select Case data.toVendor
            ' write GPX as per vendor - -  - - - - - - - - - - - - - - - - - - - - - 
            Case "DeLorme" ' delorme
                ' we have deLorme extensions
                ' creator = "Delorme", version="1.1"
                ' output 3 files: name_Wpt.gpx, name_Rte.gpx, and name_Trk.gpx
                If My.Settings.WRT_DeLorme Then
                    ' generate DeLorme compatible files
                    If data.wptColl.Count Then
                        ' Each split file is named from the base name plus a suffix; if uriInfo
                        ' gives C:\maps, trip and gpx, this is C:\maps\trip_Wpt.gpx, with _Rte and
                        ' _Trk files beside it.
                        save_file = Path & "\" & baseName & "_Wpt." & ExtN
                        ' The waypoint step starts the log fresh, and the route and track steps
                        ' append to it.
                        log = "Writing GPX Waypoint file " & save_file & " as DeLorme" & vbCrLf
                        'open new document with our root xml
                        Dim base As XDocument = <?xml version="1.0" encoding="UTF-8" standalone="no"?>
                                                <gpx version="1.1" creator="Delorme" xsi:schemaLocation="http://www.topografix.com/GPX/1/1 http://www.topografix.com/GPX/1/1/gpx.xsd" xmlns:xsi="http://www.w3.org/2001/XMLSchema-instance" xmlns:delorme="http://www.delorme.com/schema/gpx_extension" xmlns="http://www.topografix.com/GPX/1/1">
                                                    <%= MyMetaData(cname, data) %>
                                                    <%= From cWpt In data.wptColl Select builder.PlainWptToXElement(cWpt) %>
                                                </gpx>
                        'write data out
                        base.Save(save_file)
                    End If
                    ' Each split file is written only when its collection has items, so an empty
                    ' collection produces no file.
                    If data.rteColl.Count Then
                        ' Routes and tracks use the Gpxx builders, while waypoints use
                        ' PlainWptToXElement in both DeLorme modes.
                        save_file = Path & "\" & baseName & "_Rte." & ExtN
                        log += "Writing GPX Route file as DeLorme" & vbCrLf
                        'open new document with our root xml
                        Dim base As XDocument = <?xml version="1.0" encoding="UTF-8" standalone="no"?>
                                                <gpx version="1.1" creator="Delorme" xsi:schemaLocation="http://www.topografix.com/GPX/1/1 http://www.topografix.com/GPX/1/1/gpx.xsd" xmlns:xsi="http://www.w3.org/2001/XMLSchema-instance" xmlns:delorme="http://www.delorme.com/schema/gpx_extension" xmlns="http://www.topografix.com/GPX/1/1">
                                                    <%= MyMetaData(baseName & "_Rte." & ExtN, data) %>
                                                    <%= From route As RTE In data.rteColl Select builder.GpxxRteToXElement(route) %>
                                                </gpx>
                        'write data out
                        base.Save(save_file)
                    End If
                    ' As with routes, the metadata name is the suffixed file name rather than
                    ' cname.
                    If data.trkColl.Count Then
                        save_file = Path & "\" & baseName & "_Trk." & ExtN
                        log += "Writing GPX Track file as DeLorme" & vbCrLf
                        'open new document with our root xml
                        Dim base As XDocument = <?xml version="1.0" encoding="UTF-8" standalone="no"?>
                                                <gpx version="1.1" creator="Delorme" xsi:schemaLocation="http://www.topografix.com/GPX/1/1 http://www.topografix.com/GPX/1/1/gpx.xsd" xmlns:xsi="http://www.w3.org/2001/XMLSchema-instance" xmlns:delorme="http://www.delorme.com/schema/gpx_extension" xmlns="http://www.topografix.com/GPX/1/1">
                                                    <%= MyMetaData(baseName & "_Trk." & ExtN, data) %>
                                                    <%= From track As TRK In data.trkColl Select builder.GpxxTrkToXElement(track) %>
                                                </gpx>
                        'write data out
                        base.Save(save_file)
                    End If
                Else
                    ' generate a full DeLorme file
                    log = "Writing GPX as DeLorme" & vbCrLf
                    'open new document with our root xml
                    Dim base As XDocument = <?xml version="1.0" encoding="UTF-8" standalone="no"?>
                                            <gpx version="1.1" creator="Delorme" xsi:schemaLocation="http://www.topografix.com/GPX/1/1 http://www.topografix.com/GPX/1/1/gpx.xsd" xmlns:xsi="http://www.w3.org/2001/XMLSchema-instance" xmlns:delorme="http://www.delorme.com/schema/gpx_extension" xmlns="http://www.topografix.com/GPX/1/1">
                                                <%= MyMetaData(fname, data) %>
                                                <%= From cWpt In data.wptColl Select builder.PlainWptToXElement(cWpt) %>
                                                <%= From route As RTE In data.rteColl Select builder.GpxxRteToXElement(route) %>
                                                <%= From track As TRK In data.trkColl Select builder.GpxxTrkToXElement(track) %>
                                            </gpx>
                    'write data out
                    base.Save(fname)
                End If

            ' Garmin output uses the plain builders and declares no DeLorme namespace, writing
            ' everything to fname as one file.
            Case "Garmin"  ' garmin as non extended GPX
                log = "Writing GPX as Garmin" & vbCrLf
                '  creator = "Garmin"
                'open new document with our root xml
                Dim base As XDocument = <?xml version="1.0" encoding="UTF-8" standalone="no"?>
                                        <gpx creator="Garmin" version="1.1" xmlns:xsi="http://www.w3.org/2001/XMLSchema-instance" xsi:schemaLocation="http://www.topografix.com/GPX/1/1 http://www.topografix.com/GPX/1/1/gpx.xsd" xmlns="http://www.topografix.com/GPX/1/1">
                                            <%= MyMetaData(cname, data) %>
                                            <%= From cWpt In data.wptColl Select builder.WptToXElement(cWpt) %>
                                            <%= From route As RTE In data.rteColl Select builder.RteToXElement(route) %>
                                            <%= From track As TRK In data.trkColl Select builder.TrkToXElement(track) %>
                                        </gpx>
                'write data out
                base.Save(fname)

            ' Magellan writes a name element ahead of the metadata, adds an xsd namespace prefix
            ' and a Groundspeak schema location, and otherwise matches the Garmin branch.
            Case "Magellan" '  Magellan
                ' creator = "Magellan UDS library"
                log = "Writing GPX as Magellan" & vbCrLf
                'open new document with our root xml
                Dim base As XDocument = <?xml version="1.0" encoding="UTF-8" standalone="no"?>
                                        <gpx xmlns:xsd="http://www.w3.org/2001/XMLSchema" xmlns:xsi="http://www.w3.org/2001/XMLSchema-instance" creator="Magellan UDS library" version="1.1" schemaLocation="http://www.topografix.com/GPX/1/1 http://www.topografix.com/GPX/1/1/gpx.xsd http://www.groundspeak.com/cache/1/0/1 http://www.groundspeak.com/cache/1/0/1/cache.xsd" xmlns="http://www.topografix.com/GPX/1/1">
                                            <name><%= fname %></name>
                                            <%= MyMetaData(fname, data) %>
                                            <%= From cWpt In data.wptColl Select builder.WptToXElement(cWpt) %>
                                            <%= From route As RTE In data.rteColl Select builder.RteToXElement(route) %>
                                            <%= From track As TRK In data.trkColl Select builder.TrkToXElement(track) %>
                                        </gpx>
                'write data out
                base.Save(fname)

            Case "Lowrance"  ' Lowrance has its own writer
                Dim lowr As New Lowrance
                ' The Lowrance writer owns the whole write, so its status and log are returned as
                ' they are.
                Return lowr.writeLow(Me, data, fname, log)

            Case "KML" ' KML is not written here
                log = "Writing GPX as KML" & vbCrLf & "Program ERROR!"
                ' KML is handled by another writer, so reaching this branch is reported as a
                ' warning in the log.
                Return Status.WARN

            Case Else
                log = "Unknown GPX format " & data.toVendor & vbCrLf
                Return Status.ERR
        End Select
        ' Save errors in the branches above are not caught here and propagate to the caller.
        Return Status.OK

    End Function

End Class
