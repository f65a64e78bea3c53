''' <summary>
''' Coord, WPT, TRKPT and RTEPT hold GPX-style points: each keeps a Coord and converts every
''' assigned value in its Object-typed setter with CStr, CDbl or CDate, so bad input throws at
''' assignment rather than later. TRK and RTE group points into VB Collections, with tracks nesting
''' TRKSEG segments. GPXdata gathers the waypoint, route and track collections together with
''' conversion state (vendors, symbol sets, counters) and fixed value tables. insert_wpt keeps a
''' name-keyed collection sorted by name, and clear empties the data before the next load.
''' </summary>
Public Class Coord
    ''' <summary>
    ''' Stored in degrees; the setters below replace out-of-range input with 0 instead of keeping it
    ''' or raising an error.
    ''' </summary>
    Private mLat As Double
    Private mLon As Double
    ''' <summary>
    ''' Private, so code outside Coord must always pass both coordinates; the zeros still go through
    ''' the setters.
    ''' </summary>
    Private Sub New()
        Lat = 0
        Lon = 0
    End Sub
    ''' <summary>
    ''' Both arguments pass through the range-checking setters, so New Coord(95, 10) yields lat=0
    ''' lon=10 rather than failing.
    ''' </summary>
    Public Sub New(ByVal y As Object, ByVal x As Object)
        Lat = y
        Lon = x
    End Sub
    Public Property Lat() As Object
        Get
            Return mLat
        End Get
        Set(ByVal value As Object)
            ' The bounds are inclusive: 90 and -90 are kept. The comparison is late-bound on
            ' Object, so a value that can't be read as a number throws here.
            If value < -90 Or value > 90 Then
                mLat = 0
            Else
                mLat = CDbl(value)
            End If
        End Set
    End Property
    Public Property Lon() As Object
        Get
            Return mLon
        End Get
        Set(ByVal value As Object)
            ' Same rule with inclusive bounds of plus or minus 180: -200 becomes 0, while 180 is
            ' kept.
            If value < -180 Or value > 180 Then
                mLon = 0
            Else
                mLon = CDbl(value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Lat 45.5 and Lon -122.25 give "lat=45.5 lon=-122.25".
    ''' </summary>
    Public Overrides Function ToString() As String
        Return "lat=" & Lat & " lon=" & Lon
    End Function
End Class ' Coord
''' <summary>
''' A single waypoint; IComparable lets sorts order waypoints by name.
''' </summary>
Public Class WPT
    Implements System.IComparable
    Private mName As String
    Private mLoc As Coord
    Private mEle As Double
    Private mCmt As String
    Private mDesc As String
    Private mSym As String
    Private mXSym As String
    Private mTime As Date
    Private mType As String
    Private mDispMode As String
    Private mDepth As Double
    Private mProximity As Double

    ''' <summary>
    ''' Public and also exposed through the cache property below; both read and write this one
    ''' field, which stays Nothing until something assigns it.
    ''' </summary>
    Public mCache As Cache
    ''' <summary>
    ''' Desc, XSym, DispMode, Depth and Time are not set here: Desc stays Nothing and Time keeps the
    ''' default Date value until assigned.
    ''' </summary>
    Public Sub New(ByVal n As String, ByVal y As Double, ByVal x As Double, ByVal e As Double, ByVal s As String, ByVal c As String)
        Name = n
        Loc = New Coord(y, x)
        Ele = e
        ' A String compared with Nothing in VB also matches "", so both a missing and an empty
        ' symbol become "Waypoint".
        If s = Nothing Then s = "Waypoint"
        Sym = s
        Cmt = c
    End Sub
    Public Property Name() As Object
        Get
            Return mName
        End Get
        Set(ByVal value As Object)
            mName = CStr(value)
        End Set
    End Property
    Public Property Loc() As Object
        Get
            Return mLoc
        End Get
        Set(ByVal value As Object)
            mLoc = value
        End Set
    End Property
    Public Property Ele() As Object
        Get
            Return mEle
        End Get
        Set(ByVal value As Object)
            ' CDbl throws InvalidCastException for text that isn't numeric, so the bad value is
            ' never stored.
            mEle = CDbl(value)
        End Set
    End Property
    Public Property Cmt() As Object
        Get
            Return mCmt
        End Get
        Set(ByVal value As Object)
            ' Replaces Nothing with "" before conversion, so a comment explicitly set to Nothing
            ' reads back as an empty string.
            If value = Nothing Then
                value = ""
            End If
            mCmt = CStr(value)
        End Set
    End Property
    Public Property Desc() As Object
        Get
            Return mDesc
        End Get
        Set(ByVal value As Object)
            If value = Nothing Then
                value = ""
            End If
            mDesc = CStr(value)
        End Set
    End Property
    Public Property Sym() As Object
        Get
            Return mSym
        End Get
        Set(ByVal value As Object)
            mSym = CStr(value)
        End Set
    End Property
    Public Property XSym() As Object
        Get
            Return mXSym
        End Get
        Set(ByVal value As Object)
            mXSym = CStr(value)
        End Set
    End Property
    Public Property Time() As Object
        Get
            Return mTime
        End Get
        Set(ByVal value As Object)
            ' CDate reads strings using the current culture and throws if the text can't be parsed
            ' as a date.
            mTime = CDate(value)
        End Set
    End Property
    Public Property DispMode() As Object
        Get
            Return mDispMode
        End Get
        Set(ByVal value As Object)
            mDispMode = CStr(value)
        End Set
    End Property

    Public Property Depth() As Object
        Get
            Return mDepth
        End Get
        Set(ByVal value As Object)
            mDepth = CDbl(value)
        End Set
    End Property

    Public Property cache() As Object
        Get
            Return mCache
        End Get
        Set(ByVal value As Object)
            mCache = value
        End Set
    End Property
    ''' <summary>
    ''' Orders waypoints by name with String.CompareTo, which is culture-sensitive. Passing anything
    ''' other than a WPT throws ArgumentException.
    ''' </summary>
    Public Shadows Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        If (TypeOf obj Is WPT) Then
            Dim otherWPT As WPT
            otherWPT = CType(obj, WPT)
            Return mName.CompareTo(otherWPT.mName)
        Else
            Throw New System.ArgumentException _
                ("object is not a Waypoint")
        End If
    End Function
End Class ' WPT
''' <summary>
''' Plain text fields with no validation, reached from a waypoint through WPT.cache.
''' </summary>
Public Class Cache
    Public cache_name As String
    Public owner As String
    Public type As String
    Public container As String
    Public difficulty As String
    Public terrain As String
    Public short_desc As String
    Public long_desc As String
    Public encoded_hints As String

End Class 'Cache

''' <summary>
''' Only the position is set at construction; Ele and Time are assigned afterwards through the
''' converting setters.
''' </summary>
Public Class TRKPT
    Private mLoc As Coord
    Private mEle As Double
    Private mTime As Date
    Public Sub New(ByVal y As Double, ByVal x As Double)
        Loc = New Coord(y, x)
    End Sub
    Public Property Loc() As Object
        Get
            Return mLoc
        End Get
        Set(ByVal value As Object)
            mLoc = value
        End Set
    End Property
    Public Property Ele() As Object
        Get
            Return mEle
        End Get
        Set(ByVal value As Object)
            mEle = CDbl(value)
        End Set
    End Property
    Public Property Time() As Object
        Get
            Return mTime
        End Get
        Set(ByVal value As Object)
            mTime = CDate(value)
        End Set
    End Property
End Class ' TRKPT
Public Class TRKSEG
    ''' <summary>
    ''' A 1-based Microsoft.VisualBasic.Collection holding this segment's points.
    ''' </summary>
    Public TrkPtColl As New Collection
End Class ' TRKSEG
''' <summary>
''' Name is stored as given, but every other text setter turns Nothing into "". Has_ele is a plain
''' flag with no logic in this class.
''' </summary>
Public Class TRK
    Private mName As String
    Private mNumber As Integer
    Private mCmt As String
    Private mDesc As String
    Private mSrc As String
    Private mColor As String
    Private mXColor As String
    Public Has_ele As Boolean
    Public TrkSegColl As New Collection
    Public Sub New(ByVal n As String)
        Name = n
    End Sub
    Public Property Name() As Object
        Get
            Return mName
        End Get
        Set(ByVal value As Object)
            mName = CStr(value)
        End Set
    End Property
    Public Property Cmt() As Object
        Get
            Return mCmt
        End Get
        Set(ByVal value As Object)
            If value = Nothing Then
                value = ""
            End If
            mCmt = CStr(value)
        End Set
    End Property
    Public Property Desc() As Object
        Get
            Return mDesc
        End Get
        Set(ByVal value As Object)
            If value = Nothing Then
                value = ""
            End If
            mDesc = CStr(value)
        End Set
    End Property
    Public Property Src() As Object
        Get
            Return mSrc
        End Get
        Set(ByVal value As Object)
            If value = Nothing Then
                value = ""
            End If
            mSrc = CStr(value)
        End Set
    End Property
    Public Property Color() As Object
        Get
            Return mColor
        End Get
        Set(ByVal value As Object)
            If value = Nothing Then
                value = ""
            End If
            mColor = CStr(value)
        End Set
    End Property
    Public Property XColor() As Object
        Get
            Return mXColor
        End Get
        Set(ByVal value As Object)
            If value = Nothing Then
                value = ""
            End If
            mXColor = CStr(value)
        End Set
    End Property
End Class ' TRK
''' <summary>
''' Route point with the same conversions as WPT, but no Desc, Time or cache fields.
''' </summary>
Public Class RTEPT
    Private mLoc As Coord
    Private mEle As Double
    Private mName As String
    Private mCmt As String
    Private mSym As String
    Private mXSym As String
    Public Sub New(ByVal y As Double, ByVal x As Double)
        Loc = New Coord(y, x)
    End Sub
    Public Property Loc() As Object
        Get
            Return mLoc
        End Get
        Set(ByVal value As Object)
            mLoc = value
        End Set
    End Property
    Public Property Ele() As Object
        Get
            Return mEle
        End Get
        Set(ByVal value As Object)
            mEle = CDbl(value)
        End Set
    End Property
    Public Property Name() As Object
        Get
            Return mName
        End Get
        Set(ByVal value As Object)
            mName = CStr(value)
        End Set
    End Property
    Public Property Cmt() As Object
        Get
            Return mCmt
        End Get
        Set(ByVal value As Object)
            If value = Nothing Then
                value = ""
            End If
            mCmt = CStr(value)
        End Set
    End Property
    Public Property Sym() As Object
        Get
            Return mSym
        End Get
        Set(ByVal value As Object)
            mSym = CStr(value)
        End Set
    End Property
    Public Property XSym() As Object
        Get
            Return mXSym
        End Get
        Set(ByVal value As Object)
            mXSym = CStr(value)
        End Set
    End Property
End Class ' RTEPT
Public Class RTE
    Private mName As String
    Private mNumber As Integer
    Private mCmt As String
    Private mDesc As String
    Private mSrc As String
    Private mColor As String
    Private mXColor As String
    Public Has_ele As Boolean
    Public RteWptColl As New Collection ' of RTEPT (WPT used for royalty-free GPXSonic) routes
    Public Sub New(ByVal n As String)
        Name = n
    End Sub
    Public Property Name() As Object
        Get
            Return mName
        End Get
        Set(ByVal value As Object)
            mName = CStr(value)
        End Set
    End Property
    Public Property Cmt() As Object
        Get
            Return mCmt
        End Get
        Set(ByVal value As Object)
            If value = Nothing Then
                value = ""
            End If
            mCmt = CStr(value)
        End Set
    End Property
    Public Property Desc() As Object
        Get
            Return mDesc
        End Get
        Set(ByVal value As Object)
            If value = Nothing Then
                value = ""
            End If
            mDesc = CStr(value)
        End Set
    End Property
    Public Property Color() As Object
        Get
            Return mColor
        End Get
        Set(ByVal value As Object)
            If value = Nothing Then
                value = ""
            End If
            mColor = CStr(value)
        End Set
    End Property
    Public Property XColor() As Object
        Get
            Return mXColor
        End Get
        Set(ByVal value As Object)
            If value = Nothing Then
                value = ""
            End If
            mXColor = CStr(value)
        End Set
    End Property
    Public Property Src() As Object
        Get
            Return mSrc
        End Get
        Set(ByVal value As Object)
            If value = Nothing Then
                value = ""
            End If
            mSrc = CStr(value)
        End Set
    End Property
End Class ' RTE
''' <summary>
''' Holds everything loaded for one conversion; the three main collections are 1-based VB
''' Collections.
''' </summary>
Public Class GPXdata
    Public wptColl As New Collection ' of WPT
    Public rteColl As New Collection ' of RTE
    Public trkColl As New Collection ' of TRK
    Public translated As Integer
    Public caches As Integer
    Public fromVendor As String
    Public toVendor As String
    Public fromSet As Integer
    Public fromSetName As String
    Public toSet As Integer
    Public toSetName As String
    Public XSymList As New Collection ' list of Unique XSym (optionally comma separated if multiple symbols) += of rte's wpts with counts
    Public ColorList As New Collection ' list of Unique (trk, rte, wpt) Colors
    ''' <summary>
    ''' Starts at -1, and clear leaves it untouched, as it does fromSet, toSet, their names, lat_str
    ''' and lon_str.
    ''' </summary>
    Public currentToSet As Integer = -1
    Public wptSelected As String        ' wpt vendor drop-down
    Public rteSelected As String        ' rte vendor drop-down
    Public trkSelected As String        ' trk vendor drop-down
    Public lat_str As String
    Public lon_str As String
    Public GarminDispModeType() As String = New String() {"SymbolAndName", "Symbol", "SymbolAndComment"}
    ''' <summary>
    ''' The five values allowed for a GPX fix element.
    ''' </summary>
    Public FixType() As String = New String() {"none", "2d", "3d", "dgps", "pps"}
    Public CacheType() As String = New String() {"WAYMARK", "QUESTION TO ANSWER" _
        , "STAGES OF A MULTICACHE", "REFERENCE POINT" _
        , "FINAL LOCATION", "ENABLE LISTING", "TEMPORARILY DISABLE LISTING" _
        , "DIDN'T FIND IT", "WRITE NOTE", "NEEDS MAINTENANCE", "MY CACHE" _
        , "TRADITIONAL CACHE", "UNKNOWN CACHE", "LETTERBOX HYBRID" _
        , "WHEREIGO CACHE", "MULTI-CACHE", "EVENT CACHE", "MEGA_EVENT CACHE", "CACHE IN TRASH OUT EVENT", "EARTH CACHE", "VIRTUAL CACHE", "WEBCAM CACHE"}
    ''' <summary>
    ''' The collection must already be in name order, with every item keyed by its own name.
    ''' Inserting "B" into A, C: "B" &lt; "A" fails, "B" &lt; "C" succeeds, so B goes before key
    ''' "C", giving A, B, C. Inserting "D" matches nothing and is appended.
    ''' </summary>
    Public Sub insert_wpt(ByRef new_wpt As WPT, ByRef collection As Collection)
        'inserts into specified collection in name order
        For Each w In collection
            ' Late-bound string comparison, because Name is typed Object.
            If new_wpt.Name < w.Name Then
                ' The Before argument is the existing item's key, which is its name. The method
                ' returns immediately because the collection has just been changed inside its own
                ' For Each.
                collection.Add(new_wpt, new_wpt.Name, w.Name, Nothing)
                Return
            End If

        Next
        ' Reached for an empty collection or a name sorting last. Collection keys ignore case, so
        ' adding a name that already exists, including one differing only in case, throws
        ' ArgumentException.
        collection.Add(new_wpt, new_wpt.Name)
        Return
    End Sub
    ''' <summary>
    ''' Clears the collections, vendor and selection strings and both counters.
    ''' </summary>
    Public Sub clear()
        wptColl.Clear()
        trkColl.Clear()
        rteColl.Clear()
        XSymList.Clear()
        ColorList.Clear()
        fromVendor = ""
        toVendor = ""
        wptSelected = ""
        rteSelected = ""
        trkSelected = ""
        caches = 0
        translated = 0
    End Sub
End Class
