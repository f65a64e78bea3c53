' Loads a pipe-delimited translation table and answers lookups against it, mapping waypoint
' symbols and route/track colour names between sets. ReadXlateFile must run before anything else.
' It scans the file once to find the "Set" column and the marker rows, validates them, then reads
' every row into mTable and derives the row ranges that the other methods use. Each column left of
' the "Set" column is one set. FindSymbolRow maps a name in a source set to a row, and
' FindSymbolName reads that row in the target set. The list builders and checkSet work on the same
' table.
Imports System.Text.Encoding
Imports System.Data.OleDb

Partial Public Class CGPX8

    Public dsTRANS As DataSet
    ''' <summary>
    ''' Column indexes of the target and source sets; the property setters keep them within
    ''' 0..LastSet.
    ''' </summary>
    Private mToSet As Integer
    Private mFromSet As Integer
    Private mSymEnd As Integer
    ''' <summary>
    ''' Fixed layout indexes: row 0 holds vendor names, row 1 set names, row 2 each set's default
    ''' waypoint symbol; ReadXlateFile also uses mVendorLine as column 0, where each row's own name
    ''' sits.
    ''' </summary>
    Private Const mVendorLine = 0
    Private Const mSetLine = 1
    Private Const mDefaultLine = 2

    Private mFileName As String
    ''' <summary>
    ''' Indexed as mTable(row)(column), holding one array per row that parsed without error; rows
    ''' can differ in length.
    ''' </summary>
    Private mTable()() As String
    Private mLowMap()() As String
    Private mLowCat() As String
    Private mLowSort() As Integer
    Private Const mSymStart = 3
    ''' <summary>
    ''' Column where row 1 reads "Set". Columns before it are sets, and its cells in later rows
    ''' carry markers such as "Default Rte" and "My Colors".
    ''' </summary>
    Private mGroupSet As Integer
    Private mDefRteColorLine As Integer
    Private mDefTrkColorLine As Integer
    ''' <summary>
    ''' With Default Rte at row 40, Default Trk at 41 and My Colors at 60, colour rows run 42..59
    ''' and user colours run 61 to the last row.
    ''' </summary>
    Private mColorStart As Integer
    Private mColorEnd As Integer
    Private mMyColorStart As Integer
    Private mMyColorEnd As Integer

    Private mMsgWarning As String
    Private mMsgError As String
    Private mMsg As String
    Private mStatus As CGPX8.Status = CGPX8.Status.OK

    Private mVendorList() As String

    Public min_lat As Double = MINLAT
    Public min_lon As Double = MINLON
    Public max_lat As Double = MAXLAT
    Public max_lon As Double = MAXLON

    Public Xauthor As String = "Jane Doe / trailsite.example"
    Public XemailId As String = "trailrider"
    Public XemailDomain As String = "trailsite.example"
    Public XlinkHref As String = "http://trailsite.example"
    Public XlinkText As String = "trailsite.example - Bike Trail Map"
    Public XcopyName As String = "Jane Doe / trailsite.example"
    Public XcopyYear As String = "2014"

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Index of the last set column, one less than the "Set" column; assignments are ignored.
    ''' </summary>
    Public Property LastSet() As Object
        Get
            Return mGroupSet - 1
        End Get

        Set(value As Object)
        End Set
    End Property

    Public Property ToSet As Integer
        Get
            Return mToSet
        End Get

        Set(setnum As Integer)
            ' Out-of-range values are dropped silently, keeping the previous set.
            If (setnum >= 0 And (setnum < mGroupSet)) Then
                mToSet = setnum
            End If
        End Set
    End Property
    Public Property ToVendor As String
        Get
            Return mTable(mVendorLine)(ToSet)
        End Get
        Set(value As String)
        End Set
    End Property
    Public Property FromSet As Integer
        Get
            Return mFromSet
        End Get

        Set(setnum As Integer)
            If (setnum >= 0 And (setnum < mGroupSet)) Then
                mFromSet = setnum
            End If
        End Set
    End Property
    Public Property FromVendor As String
        Get
            Return mTable(mVendorLine)(FromSet)
        End Get
        Set(value As String)
        End Set
    End Property
    Public Property VendorSet As String()
        Get
            Return mVendorList
        End Get
        Set(value As String())
        End Set
    End Property
    Public Property FileName As String
        Get
            ' A VB string compared with Nothing is also equal for "", so an empty name falls back
            ' to the settings default too.
            If (mFileName = Nothing) Then
                mFileName = My.Settings.DefaultFile
            End If
            Return (mFileName)
        End Get
        Set(value As String)
            If (value = "" Or value = "Default") Then
                mFileName = My.Settings.DefaultFile
            Else
                mFileName = value
            End If
        End Set
    End Property
    Public Property defaultLine() As Integer
        Get
            Return mDefaultLine
        End Get
        Set(pl As Integer)

        End Set
    End Property
    Public Function getVendor(ByVal setnum As Integer) As String
        getVendor = mTable(mVendorLine)(setnum)
    End Function
    ''' <summary>
    ''' Returns ERR for a missing or structurally invalid file, WARN if malformed lines were
    ''' skipped, else OK; details go to log.
    ''' </summary>
    Public Function ReadXlateFile(ByVal fname As String, ByRef log As String) As CGPX8.Status

        Dim problems As Integer
        Dim field As String  'current name/value unit from CSV file
        Dim i As Integer     'Column count
        Dim parts() As String   'set of name/value pairs
        Dim j As Integer    'row counter
        log = ""
        j = 0
        If Not FileIO.FileSystem.FileExists(fname) Then
            problems += 1
            log = "Translation file(" & fname & ") not found!"
            Return CGPX8.Status.ERR
        End If
        ' Reset so that a marker absent from this file stays -1 and fails the check after the
        ' scan.
        mGroupSet = -1
        mDefRteColorLine = -1
        mDefTrkColorLine = -1
        mMyColorStart = -1

        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(fname)
            Dim colname As String 'current column name
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters("|")
            While Not MyReader.EndOfData
                Try
                    parts = MyReader.ReadFields()
                    i = 0
                    colname = ""
                    For Each field In parts
                        ' Column 0 of each row is kept so a metadata marker can take its value,
                        ' e.g. a row with "X" in column 0 and "Author" in the Set column sets
                        ' Xauthor to "X".
                        If (i = mVendorLine) Then
                            colname = field
                        End If
                        ' The Set column is unknown until row 1, so markers are only recognised in
                        ' later rows.
                        If (j = mSetLine And field = "Set") Then
                            mGroupSet = i
                        Else
                            If (mGroupSet = i) Then
                                If (field.Equals("Default Rte")) Then
                                    mDefRteColorLine = j
                                ElseIf (field.Equals("Default Trk")) Then
                                    mDefTrkColorLine = j
                                ElseIf (field.Equals("My Colors")) Then
                                    ' The My Colors row is a header; user colours begin on the
                                    ' next row.
                                    mMyColorStart = j + 1
                                ElseIf (field.Equals("Author")) Then
                                    Xauthor = colname
                                ElseIf (field.Equals("Email Id")) Then
                                    XemailId = colname
                                ElseIf (field.Equals("Email Domain")) Then
                                    XemailDomain = colname
                                ElseIf (field.Equals("Link Href")) Then
                                    XlinkHref = colname
                                ElseIf (field.Equals("Link Text")) Then
                                    XlinkText = colname
                                ElseIf (field.Equals("Copy Name")) Then
                                    XcopyName = colname
                                ElseIf (field.Equals("Copy Year")) Then
                                    XcopyYear = colname

                                End If
                            End If
                        End If
                        i += 1
                    Next
                    ' Counts only rows parsed without error, matching what the second pass stores.
                    j += 1
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    ' Skipped lines are counted in problems and turn the result into WARN.
                    log &= "Line " & ex.Message & "is not valid and will be skipped" & vbCrLf
                    problems += 1
                End Try

            End While
            MyReader.Close()
            ' A usable file needs at least two vendor columns, both default colour rows at row 10
            ' or later, and a My Colors row after them. On failure, mTable is left as it was, but
            ' the marker fields have already been overwritten.
            If mGroupSet < 2 Or mDefRteColorLine < 10 Or mDefTrkColorLine < 10 Or mMyColorStart < 10 Then
                log &= "Invalid Translation file" & fname
                Return CGPX8.Status.ERR
            End If

        End Using
        ' Second pass: j slots, indexes 0..j-1, one per good row.
        ReDim mTable(j - 1)
        j = 0
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(fname)
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters("|")
            While Not MyReader.EndOfData
                Try
                    parts = MyReader.ReadFields()
                    mTable(j) = parts
                    j += 1
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                End Try

            End While
            MyReader.Close()
            ' Symbols end just before Default Rte; colours run from after Default Trk to the row
            ' before the My Colors header; user colours run to the last row.
            mSymEnd = mDefRteColorLine - 1
            mColorStart = mDefTrkColorLine + 1
            mColorEnd = mMyColorStart - 2
            mMyColorEnd = j - 1
        End Using

        ' One slot per set, 0..LastSet, as buildSetList fills.
        ReDim mVendorList(LastSet)
        buildSetList(mVendorList)

        If problems <> 0 Then
            Return CGPX8.Status.WARN
        End If
        Return CGPX8.Status.OK
    End Function

    ''' <summary>
    ''' Replaces symlist with the set's symbol names in sorted order, leaving out empty cells and
    ''' names starting with "_".
    ''' </summary>
    Friend Sub buildSymbolList(ByRef symlist As Microsoft.VisualBasic.Collection, ByVal set_num As Integer)
        Dim i As Integer
        Dim j As Integer = 0
        Dim colname As String
        ' Sized one past the symbol row count; unfilled slots stay Nothing.
        Dim symnames(0 To mSymEnd - mSymStart + 1) As String
        symlist.Clear()
        For i = mSymStart To mSymEnd
            colname = mTable(i)(set_num)
            If colname.Length > 0 And Not colname.StartsWith("_") Then
                symnames(j) = mTable(i)(set_num)
                j += 1
            End If
        Next
        ' Nothing entries sort to the front and are dropped by the loop below.
        Array.Sort(symnames)
        For j = 0 To symnames.GetUpperBound(0)
            colname = symnames(j)
            If (Not String.IsNullOrEmpty(colname)) Then
                symlist.Add(colname)
            End If
        Next
    End Sub
    ''' <summary>
    ''' "Trk" lists the colour rows; any other value lists the user colour rows. Names come from
    ''' column 0 and skip empty or "_"-prefixed cells.
    ''' </summary>
    Public Sub buildColorList(ByVal list As String, ByRef symlist As Microsoft.VisualBasic.Collection)
        Dim row As Integer
        Dim startAt As Integer
        Dim stopAt As Integer
        Dim colname As String
        Select Case list
            Case "Trk"
                startAt = mColorStart
                stopAt = mColorEnd
            Case Else
                startAt = mMyColorStart
                stopAt = mMyColorEnd
        End Select

        symlist.Clear()
        For row = startAt To stopAt
            colname = mTable(row)(0)
            If colname.Length > 0 And Not colname.StartsWith("_") Then
                symlist.Add(mTable(row)(0))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Looks up name in column 0 from the first colour row through the last user colour. A hit
    ''' returns the last set column's value and puts the Set column's value in inv_name_out. A miss
    ''' returns the Default Rte row's value and leaves inv_name_out unchanged.
    ''' </summary>
    Public Function getBGR(ByRef name As String, ByRef inv_name_out As String) As String
        Dim i As Integer
        For i = mColorStart To mMyColorEnd
            If mTable(i)(0) = name Then
                inv_name_out = mTable(i)(mGroupSet)
                Return mTable(i)(mGroupSet - 1)
            End If
        Next
        Return (mTable(mDefRteColorLine)(mGroupSet - 1))
    End Function
    ''' <summary>
    ''' "Waypoint" in any case is always accepted; other names must match a list entry exactly,
    ''' including case.
    ''' </summary>
    Public Function SymbolInList(ByRef list As Microsoft.VisualBasic.Collection, ByVal sym As String) As Boolean
        Dim symname As String
        Dim symUpper As String
        symUpper = sym.ToUpper
        If symUpper.Equals("WAYPOINT") Then
            Return True
        End If
        For Each symname In list
            If (symname.Equals(sym)) Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Rebuilds data.XSymList for set_num, then logs each waypoint symbol not in it, one line per
    ''' waypoint so repeats appear repeatedly. Returns the number logged.
    ''' </summary>
    Public Function checkSet(ByRef data As GPXdata, ByVal set_num As Integer, ByRef log As String) As Integer
        Dim missing As Integer
        Dim point As WPT
        buildSymbolList(data.XSymList, set_num)
        For Each point In data.wptColl
            If Not (SymbolInList(data.XSymList, point.Sym)) Then
                log += point.Sym & vbCrLf
                missing += 1
            End If
        Next
        Return missing
    End Function
    ''' <summary>
    ''' Writes "vendor set" labels for columns 0..LastSet; strArray must have at least LastSet+1
    ''' slots.
    ''' </summary>
    Public Sub buildSetList(ByRef strArray() As String)
        Dim i As Integer
        For i = 0 To LastSet
            strArray(i) = mTable(mVendorLine)(i) & " " & mTable(mSetLine)(i)
        Next
    End Sub

    ''' <summary>
    ''' Returns the row in the section chosen by symType whose cell in fromSetNum matches symbol, or
    ''' that section's default row. The row is then passed to FindSymbolName.
    ''' </summary>
    Public Function FindSymbolRow(ByVal symbol As String, ByVal fromSetNum As Integer, ByVal symType As CGPX8.SYMtype) As Integer
        Dim i As Short
        Dim uplimit As Short
        Dim lowlimit As Short
        Dim defaultRow As Integer
        Select Case symType
            Case SYMtype.WAYPOINT
                lowlimit = mSymStart
                uplimit = mSymEnd
                defaultRow = mDefaultLine
            Case SYMtype.ROUTE
                lowlimit = mColorStart
                uplimit = mColorEnd
                defaultRow = mDefRteColorLine
            Case SYMtype.TRACK
                lowlimit = mColorStart
                uplimit = mColorEnd
                defaultRow = mDefTrkColorLine
        End Select
        ' An empty symbol needs no search and maps straight to the default row.
        If String.IsNullOrEmpty(symbol) Then Return (defaultRow)
        Dim symName As String = symbol.ToUpper
        Dim table_symName As String
        ' First pass ignores case, e.g. "flag" matches a cell "Flag".
        For i = lowlimit To uplimit
            table_symName = mTable(i)(fromSetNum).ToUpper
            If table_symName = symName Then Return (i)
        Next
        ' Second pass matches a cell stored as "_" plus the symbol, case-sensitively, e.g. "Flag"
        ' finds "_Flag".
        Dim untranslated As String = "_" & symbol
        For i = lowlimit To uplimit
            If mTable(i)(fromSetNum) = untranslated Then
                Return (i)
            End If
        Next
        Return (defaultRow)
    End Function
    ''' <summary>
    ''' Reads row in the target set. translated is False when the default row was asked for or the
    ''' cell is empty, in which case the set's default symbol is returned.
    ''' </summary>
    Public Function FindSymbolName(ByVal row As Integer, ByVal toSetNum As Integer, ByRef translated As Boolean) As String
        Dim name As String = mTable(row)(toSetNum)
        Dim untranslatedName As String = ""
        translated = False
        If (row = mDefaultLine) Then Return (name)
        If (name.Length = 0) Then
            Return (mTable(mDefaultLine)(toSetNum))
        End If
        translated = True
        ' A leading "_" is stripped, so "_Flag" returns "Flag" with translated True.
        If (name(0) = "_") Then
            Dim j As Integer
            For j = 1 To name.Length - 1
                untranslatedName = untranslatedName & name(j)
            Next
            Return (untranslatedName)
        End If
        Return (name)

    End Function
End Class
