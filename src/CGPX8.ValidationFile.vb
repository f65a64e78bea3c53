' Builds a grid of sample waypoints, one for each symbol name in the selected set's column of the
' symbol table, and parses the text inputs that position that grid. generateSymbolSet gathers the
' usable names from rows mSymStart up to mDefRteColorLine, optionally sorts them, and adds them to
' the GPX waypoint collection row by row. The validate functions each set a fallback output first,
' remove spaces, check the text with a regex, convert it, and range-check it, returning False when
' a step rejects the input.
Imports System.Math
Imports System.Text.RegularExpressions

Partial Public Class CGPX8

    ''' <summary>
    ''' Returns WARN if any waypoint could not be added, otherwise OK; failure messages are appended
    ''' to log.
    ''' </summary>
    Public Function generateSymbolSet(ByRef valGPX As GPXdata, ByVal lon_dbl As Double, ByVal lat_dbl As Double, ByVal row_dbl As Double, ByVal col_dbl As Double, ByVal columns As Integer, ByRef log As String) As Status
        Dim wpt_counter As Integer = 0

        Dim lat As Double = lat_dbl
        Dim lon As Double = lon_dbl
        Dim row As Integer
        Dim sym_array As String()
        Dim sym_count As Integer = 0
        Dim sym_tmp As String
        Dim sym_c As Integer
        Dim sym_cnt As Integer
        Dim wpt As WPT
        Dim err_cnt As Integer = 0

        ' The table is scanned twice, once to count the names and once to fill an array of exactly
        ' that size; blank names and names starting with an underscore are skipped both times.
        sym_count = 0

        'first we need to know how many symbol and allocate array to be sorted
        For row = mSymStart To mDefRteColorLine - 1
            'get the new wpt symbol and name
            sym_tmp = mTable(row)(valGPX.toSet)
            If ((sym_tmp.Length > 0) And (sym_tmp.StartsWith("_") = False)) Then
                sym_count += 1
            End If
        Next
        ' When no names qualify, this gives a zero-length array, and only the default entry is
        ' placed.
        ReDim sym_array(sym_count - 1)
        sym_cnt = 0
        For row = mSymStart To mDefRteColorLine - 1
            'get the new wpt symbol and name
            sym_tmp = mTable(row)(valGPX.toSet)
            If ((sym_tmp.Length > 0) And (sym_tmp.StartsWith("_") = False)) Then
                sym_array(sym_cnt) = sym_tmp
                sym_cnt += 1
            End If
        Next

        'sort the array
        If ValidateSet.cbSort.Checked = True Then
            Array.Sort(sym_array)
        End If

        'now add waypoints
        For sym_c = -1 To sym_count - 1
            ' Index -1 stands for the default line's symbol, so it is always placed first, ahead
            ' of the sorted names.
            If sym_c < 0 Then
                sym_tmp = mTable(mDefaultLine)(valGPX.toSet)
            Else
                sym_tmp = sym_array(sym_c)
            End If

            If ((sym_tmp.Length > 0) And (sym_tmp.StartsWith("_") = False)) Then
                wpt = New WPT(sym_tmp, lat, lon, 0, sym_tmp, sym_tmp)
                wpt.XSym = sym_tmp
                ' The description carries the loop index, so the default entry reads "Symbol -1".
                wpt.Desc = "Symbol " & sym_c.ToString
                wpt.DispMode = "SymbolAndName"

                If sym_c < 0 Then
                    wpt.Name = "Default"
                End If

                Try
                    ' The collection is keyed by name, so a repeated name throws here; lon and
                    ' wpt_counter are not advanced, and the next symbol takes the same grid slot.
                    valGPX.wptColl.Add(Item:=wpt, _
                                 Key:=wpt.Name, _
                                 Before:=Nothing, _
                                 After:=Nothing)
                    lon = lon + col_dbl
                    wpt_counter = wpt_counter + 1
                Catch ex As Exception
                    err_cnt += 1
                    log = log & "Failed to add symbol(" & sym_tmp & ") - duplicate name " & vbNewLine
                    err_cnt += 1
                End Try
                ' The default entry always gets a row to itself. For example, with columns = 3 and
                ' names A to E, Default sits at the start position, A, B and C share the next row,
                ' and D and E go on the row after that.
                If ((wpt_counter > (columns - 1)) Or (sym_c < 0)) Then
                    wpt_counter = 0
                    lat = lat + row_dbl
                    lon = lon_dbl
                End If
            End If
        Next

        If err_cnt <> 0 Then
            Return Status.WARN
        Else
            Return Status.OK
        End If

    End Function

    Public Function validateLat(ByRef lat_str As String, _
                                ByRef lat_double As Double) As Boolean
        Dim trim_str As String

        lat_double = 0
        If String.IsNullOrEmpty(lat_str) Then
            Return False
        End If
        'trim any white spaces
        trim_str = lat_str.Replace(" ", "")
        If (Regex.Match(trim_str, "^-?\d{0,3}\.?\d{1,}$").Success = False) Then
            Return False
        End If
        ' The string is converted to Double implicitly; the regex has already limited it to an
        ' optional minus sign, digits and at most one dot.
        lat_double = trim_str
        If ((lat_double > MINLAT) Or (lat_double < MAXLAT)) Then
            lat_double = 0
            Return False
        End If
        Return True
    End Function

    Public Function validateLon(ByRef lon_str As String, _
                        ByRef lon_double As Double) As Boolean
        Dim trim_str As String

        lon_double = 0
        If String.IsNullOrEmpty(lon_str) Then
            Return False
        End If
        'trim any white spaces
        trim_str = lon_str.Replace(" ", "")
        If (Regex.Match(trim_str, "^-?\d{0,4}\.?\d{1,}$").Success = False) Then
            Return False
        End If
        lon_double = trim_str
        If ((lon_double > MINLON) Or (lon_double < MAXLON)) Then
            lon_double = 0
            Return False
        End If
        Return True
    End Function

    Public Function validateOffset(ByRef offset_str As String, _
                        ByRef offset_double As Double) As Boolean
        Dim trim_str As String

        ' 0.0001 is the fallback value, kept on every rejection.
        offset_double = 0.0001
        If String.IsNullOrEmpty(offset_str) Then
            Return False
        End If
        'trim any white spaces
        trim_str = offset_str.Replace(" ", "")
        If (Regex.Match(trim_str, "^-?\d{0,1}\.?\d{1,6}$").Success = False) Then
            Return False
        End If

        offset_double = trim_str
        ' "2.5" passes the regex but is rejected here, and so is "0".
        If (offset_double > 1) Or (offset_double < -1) Or (offset_double = 0.0) Then
            offset_double = 0.0001
            Return False
        End If
        Return True
    End Function

    Public Function validateColumns(ByRef columns_str As String, _
                        ByRef columns As Integer) As Boolean
        Dim trim_str As String

        columns = 10
        If String.IsNullOrEmpty(columns_str) Then
            Return False
        End If
        'trim any white spaces
        trim_str = columns_str.Replace(" ", "")
        ' The pattern allows only one or two digits, so no sign is accepted.
        If (Regex.Match(trim_str, "^\d{1,2}$").Success = False) Then
            Return False
        End If

        columns = trim_str
        ' A count under 4 is replaced by 10 and still returns True, so "3" yields 10.
        If (columns < 4) Then
            columns = 10
        End If
        Return True
    End Function

End Class
