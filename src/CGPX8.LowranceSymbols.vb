' Builds GPX 1.1 route point elements and converts symbol names to and from pairs of category and
' type indexes. load_Low fills three shared fields: mLowMap, a jagged table of ten category arrays
' of symbol names; mLowCat, the category names; and mLowSort, a category search order read from
' settings. Low_Sym and GetEnduraSym both read these fields, so load_Low must run before either of
' them. Low_Sym turns digit strings into a symbol name and GetEnduraSym does the reverse for a
' waypoint, while uriInfo splits a path or URL into its parts.
Imports System.IO
Imports System.Xml.Serialization
Imports System.Security.Permissions
Imports <xmlns="http://www.topografix.com/GPX/1/1">

Partial Public Class CGPX8


    ''' <summary>
    ''' The Has_ele flag decides whether an ele element is written. Element order depends on the
    ''' vendor only when there is elevation: other vendors then get cmt before sym, while Magellan
    ''' and the no-elevation branches put sym before cmt.
    ''' </summary>
    Function getRtePt(vendor As String, Has_ele As Boolean, rtept As RTEPT) As XElement
        Select Case vendor
            Case "Magellan"
                If Has_ele Then
                    getRtePt = <rtept lat=<%= rtept.Loc.Lat %> lon=<%= rtept.Loc.Lon %>>
                                       <ele><%= rtept.Ele %></ele>
                                       <name><%= rtept.Name %></name>
                                       <sym><%= rtept.XSym %></sym>
                                       <cmt><%= rtept.Cmt %></cmt>
                                   </rtept>
                Else
                    getRtePt = <rtept lat=<%= rtept.Loc.Lat %> lon=<%= rtept.Loc.Lon %>>
                                       <name><%= rtept.Name %></name>
                                       <sym><%= rtept.XSym %></sym>
                                       <cmt><%= rtept.Cmt %></cmt>
                                   </rtept>
                End If
            Case Else
                If Has_ele Then
                    getRtePt = <rtept lat=<%= rtept.Loc.Lat %> lon=<%= rtept.Loc.Lon %>>
                                       <ele><%= rtept.Ele %></ele>
                                       <name><%= rtept.Name %></name>
                                       <cmt><%= rtept.Cmt %></cmt>
                                       <sym><%= rtept.XSym %></sym>
                                   </rtept>
                Else
                    getRtePt = <rtept lat=<%= rtept.Loc.Lat %> lon=<%= rtept.Loc.Lon %>>
                                       <name><%= rtept.Name %></name>
                                       <sym><%= rtept.XSym %></sym>
                                       <cmt><%= rtept.Cmt %></cmt>
                                   </rtept>
                End If
        End Select

    End Function

    Public Sub load_Low()
        ' This gives ten slots, 0 to 9, one per category in the same order as mLowCat below.
        ReDim mLowMap(9)
        Dim ix As Integer
        mLowMap(0) = New String() {"Blue X", "Green X", "Yellow X", "Blue Diamond", "Red Diamond", "Purple Diamond", "Airport", "Benchmark", "Bicycle", "Bigfoot", "Golf Green", "Hiker", "OHV", "Railroad Crossing", "Recycle", "Skull & Bones", "UFO", "Windmill"}
        mLowMap(1) = New String() {"Fish", "Ramp", "Structure", "Bait & Tackle", "Bridge", "Buoy", "Channel", "Dam", "Dock", "Hazard", "Heated Dock", "Ice Fishing Hut", "Line Marker", "Low Water Bridge", "Marina", "No Entry", "No Wake", "Reef", "Shallow"}
        mLowMap(2) = New String() {"Traditional Cache", "Multi Cache", "Micro", "CITO", "Earth Cache", "Ghost", "GPS Adventure", "Letter", "Mega Cache", "Muggles", "Mystery Cache", "Project Ape", "Reverse Cache", "Webcam", "Whereigo"}
        mLowMap(3) = New String() {"Camp Site", "Flag", "Parking", "Trailhead", "Archeology Site", "Bridge", "Cabin", "Cave", "Cliff", "First Aid", "Ford", "Picnic Area", "Restroom", "Scenic Point", "Shelter", "Spigot", "Spring", "Swimming", "Tower Forest Service", "Trail Marker", "Tree", "Waterfall"}
        mLowMap(4) = New String() {"Tree Stand", "Blind", "Scrape", "Rub", "Feeder", "Animal Bed", "Avoid", "Bigfoot", "Blood", "Camera", "Decoy", "Deer", "Dropping", "Food Plot", "Hazard", "Hoofs", "Parking", "Predator", "Roost Tree", "Small Game", "Tree", "Trap", "Turkey", "Turkey Tracks", "UFO", "Upland Fowl", "Water Fowl"}
        mLowMap(5) = New String() {"Put In", "Take Out", "Rapids", "Bridge", "Camp", "Canoe", "Cliff", "Dam", "Downed Tree", "Hazard", "Kayak", "Low Water Bridge", "Paddle Outfitter", "Parking", "Portage", "Scenic Point", "Tidal Zone", "Waterfall"}
        mLowMap(6) = New String() {"Trailhead", "Parking", "Bridge", "Cabin", "Camp", "First Aid", "Flag", "Harzard", "No Entry", "Restroom", "Shelter", "Trail Marker", "Tree"}
        mLowMap(7) = New String() {"Trailhead", "Parking", "Bridge", "Cabin", "Camp", "First Aid", "Flag", "Hazard", "No Entry", "Restroom", "RV Camp", "Shelter", "Trail Marker"}
        mLowMap(8) = New String() {"Nesting Box", "Observation Blind", "Parking", "Bird Green", "Bird Red", "Bird Magenta", "Bird Yellow", "Bird Flying", "Bridge", "Cabin", "Camp", "Decoy", "Feeder", "First Aid", "Owl", "Picnic Area", "Predator", "Raptor", "Restroom", "Roost Tree", "Shelter", "Trailhead", "Trail Marker", "Tower", "Tree"}
        mLowMap(9) = New String() {"Hitching Post", "Parking", "Watering Hole", "Arena", "Bridge", "Camp", "Droppings", "Ford", "Horse", "Horse Shoe", "Mud", "Picnic Area", "Restroom", "RV Camp", "Scenic Point", "Shelter", "Stables", "Tack", "Trail Marker", "Training", "Visitor Center"}
        mLowCat = New String() {"General", "Fishing", "Geocaching", "Hiking-Camping", "Hunting", "Paddlesports", "Skiing-XC", "Snowmobile", "Wildlife Watching", "Equestrian"}
        ReDim mLowSort(9)
        ' Each entry of Low_Sym_Order is converted with CInt and stored at the same position. The
        ' values are used as category indexes into mLowMap, which sets the order GetEnduraSym
        ' searches the categories in.
        For ix = 0 To My.Settings.Low_Sym_Order.Count - 1
            mLowSort(ix) = CInt(My.Settings.Low_Sym_Order.Item(ix))
        Next

    End Sub

    ''' <summary>
    ''' A forward slash is checked first, so any string containing "/" is classed WEB even if it
    ''' also has backslashes. For example, "C:\maps\trip.gpx" gives dir "C:\maps", fname "trip.gpx",
    ''' base "trip", ext "gpx" and type FILE. With no separator at all, fname and ext are left as
    ''' the caller passed them.
    ''' </summary>
    Sub uriInfo(uri As String, ByRef dir As String, ByRef fname As String, ByRef base As String, ByRef ext As String, ByRef uri_type As String)
        Dim ix As Integer
        Dim s As String
        s = "/"
        ix = uri.LastIndexOf(s)
        If ix < 0 Then
            s = "\"
            ix = uri.LastIndexOf(s)
            If ix < 0 Then
                uri_type = "UNKNOWN"
                dir = ""
                base = ""
                Exit Sub
            End If
            uri_type = "FILE"
        Else
            uri_type = "WEB"
        End If
        ' The separator itself is dropped from both dir and fname.
        fname = uri.Substring(ix + 1)
        dir = uri.Substring(0, ix)
        ' The extension starts at the last dot, so "a.b.gpx" gives base "a.b" and ext "gpx".
        ix = fname.LastIndexOf(".")
        If ix < 0 Then
            base = fname
            ext = ""
        Else
            base = fname.Substring(0, ix)
            ext = fname.Substring(ix + 1)
        End If
    End Sub

    ''' <summary>
    ''' A category must be exactly one character and a type one or two characters, or a "Bogus
    ''' cat_typ" string comes back. For example, cat "1" and typ "4" give mLowMap(1)(4), which is
    ''' "Bridge".
    ''' </summary>
    Function Low_Sym(cat As String, typ As String) As String
        If (cat.Length <> 1) Or (typ.Length < 1) Or (typ.Length > 2) Then
            Return "Bogus " & cat & "_" & typ
        End If
        Dim i As Integer
        Dim j As Integer
        ' Text that is not numeric makes CInt throw an exception.
        i = CInt(cat)
        j = CInt(typ)
        ' A type index past the last name in its category returns the Bogus string instead of
        ' indexing out of range.
        If j > mLowMap(i).GetUpperBound(0) Then
            Return "Bogus " & cat & "_" & typ
        End If
        Return mLowMap(i)(j)
    End Function

    ''' <summary>
    ''' Categories are searched in mLowSort order, and names within each category from index 0
    ''' upward. The first exact, case-sensitive match wins, so a name found in several categories,
    ''' such as "Parking", resolves to whichever category comes first in the order. The results are
    ''' digit strings of the form Low_Sym accepts.
    ''' </summary>
    Sub GetEnduraSym(ByRef w As WPT, ByRef cat As String, ByRef typ As String)
        Dim i As Integer
        Dim j As Integer
        Dim ix As Integer
        Dim s() As String
        For i = 0 To mLowSort.GetUpperBound(0)
            ix = mLowSort(i)
            s = mLowMap(ix)
            For j = 0 To s.GetUpperBound(0)
                If mLowMap(ix)(j) = w.XSym Then
                    cat = CStr(mLowSort(i))
                    typ = CStr(j)
                    Exit Sub
                End If
            Next
        Next
        ' When no name matches, the result is category 0, type 0, which Low_Sym maps to "Blue X".
        cat = "0"
        typ = "0"
    End Sub


End Class
