Public Class WptEdit

    Private wptNameIn As String
    Private curWpt As WPT
    Private XSYmlist As Collection

    Private in_name As String
    Private in_lat As Double
    Private in_lon As Double
    Private in_ele As Double
    Private in_depth As Double
    Private in_cmt As String
    Private in_desc As String
    Private useGPX As GPXdata

    ''' <summary>
    ''' Values are kept in meters; in feet mode the box shows whole feet.
    ''' </summary>
    Public Property dispEle() As Double
        Get
            If My.Settings.Metric Then
                dispEle = tbEle.Text       ' Units are metric
            Else
                dispEle = GPXCodeFile.Feet2Meters(tbEle.Text)   ' US Standard
            End If
        End Get
        Set(ByVal e As Double)
            If Not My.Settings.Metric Then
                tbEle.Text = Math.Round(GPXCodeFile.Meters2Feet(e))   ' US Standard
            Else
                tbEle.Text = e       ' Units are metric
            End If
        End Set
    End Property

    Friend Sub LoadWpt(ByRef wptRef As WPT, ByRef data As GPXdata)

        curWpt = wptRef
        useGPX = data

        ' The symbol list is filled only when empty; LoadWptSymClear empties it so the next
        ' LoadWpt refills it.
        If lbXSym.Items.Count < 1 Then
            For Each xsym As Object In data.XSymList
                lbXSym.Items.Add(xsym)
            Next
        End If
    End Sub
    Friend Sub LoadWptSymClear()
        lbXSym.Items.Clear()
    End Sub
    Public Sub xdispEle(ByVal e As Double)
        If Not My.Settings.Metric Then
            e = e       ' Units are metric
        End If

    End Sub

    Private Sub WptEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "Waypoint Editor - " & curWpt.Name

        in_name = curWpt.Name
        tbWpt.Text = in_name

        in_lat = curWpt.Loc.Lat
        tbLat.Text = curWpt.Loc.Lat

        in_lon = curWpt.Loc.Lon
        tbLon.Text = curWpt.Loc.lon

        in_ele = curWpt.Ele
        in_depth = curWpt.Depth

        If My.Settings.Metric Then
            tbEle.Text = in_ele
            tbDepth.Text = in_depth
            lblEleUnits.Text = "Meters"
            lblDepthUnits.Text = "Meters"
        Else
            tbEle.Text = Math.Round(GPXCodeFile.Meters2Feet(in_ele))
            tbDepth.Text = Math.Round(GPXCodeFile.Meters2Feet(in_depth))
            lblEleUnits.Text = "Feet"
            lblDepthUnits.Text = "Feet"
        End If


        tbSym.Text = curWpt.Sym
        tbModified.Text = curWpt.Time
        tbCmt.Text = curWpt.Cmt
        tbDesc.Text = curWpt.Desc
        tbDispMode.Text = curWpt.DispMode
        lbXSym.SelectedItem = curWpt.XSym.ToString
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        If tbLat.Text.Length = 0 Or tbLon.Text.Length = 0 Then
            MsgBox("Coordinates must have a value!")
            Exit Sub
        End If
        If tbWpt.Text.Length = 0 Then
            MsgBox("Waypoint must have a name!")
            Exit Sub
        End If
        ' The duplicate check runs only when the name changed, so keeping the same name never
        ' matches the waypoint's own entry.
        If tbWpt.Text <> curWpt.Name Then
            If useGPX.wptColl.Contains(tbWpt.Text) Then
                MsgBox("Waypoint with that name already exists, pick another name")
                Exit Sub
            End If
        End If

        ' An empty elevation or depth becomes 0 so the conversions below get a number, and text
        ' that is not a number is refused before them.
        If tbEle.Text.Length = 0 Then tbEle.Text = "0"
        If tbDepth.Text.Length = 0 Then tbDepth.Text = "0"
        If Not IsNumeric(tbEle.Text) Or Not IsNumeric(tbDepth.Text) Then
            MsgBox("Elevation and depth must be numbers!")
            Exit Sub
        End If

        Dim modified As Boolean = False
        Dim cmt_mod As Boolean = False
        If tbLat.Text.Length And tbLat.Text <> curWpt.Loc.Lat Then
            curWpt.Loc.Lat = tbLat.Text
            modified = True
        End If
        If tbLon.Text.Length And tbLon.Text <> curWpt.Loc.Lon Then
            curWpt.Loc.Lon = tbLon.Text
            modified = True
        End If
        ' Only metric text can be compared with the stored metres; feet are handled below.
        If My.Settings.Metric And tbDepth.Text <> curWpt.Depth Then
            curWpt.Depth = Math.Abs(CDbl(tbDepth.Text))
            modified = True
        End If

        Dim depth As Double
        Dim ele As Double
        If My.Settings.Metric Then
            ele = tbEle.Text
            depth = tbDepth.Text
        Else
            ele = GPXCodeFile.Feet2Meters(tbEle.Text)
            depth = GPXCodeFile.Feet2Meters(tbDepth.Text)
        End If
        ' Feet are shown rounded to whole feet, so converting them back is off by up to half a
        ' foot, about 0.15 m. The 0.2 threshold keeps an untouched field from counting as a
        ' change, e.g. 100 m shows as 328 ft and reads back as about 99.97 m.
        If Math.Abs(ele - curWpt.Ele) > 0.2 Then
            curWpt.Ele = ele
            modified = True
        End If
        If Math.Abs(depth - curWpt.Depth) > 0.2 Then
            ' Depth is always stored as a positive value.
            curWpt.Depth = Math.Abs(depth)
            modified = True
        End If
        If tbCmt.Text <> curWpt.Cmt Then
            curWpt.Cmt = tbCmt.Text
            modified = True
            cmt_mod = True
        End If
        If tbDesc.Text.Length And tbDesc.Text <> curWpt.Desc Then
            curWpt.Desc = tbDesc.Text
            modified = True
        End If
        If tbSym.Text.Length And tbSym.Text <> curWpt.Sym Then
            curWpt.Sym = tbSym.Text
            modified = True
        End If

        If lbXSym.SelectedItem <> curWpt.XSym Then
            curWpt.XSym = lbXSym.Text
            modified = True
            cmt_mod = True
        End If

        If tbDispMode.Text.Length And tbDispMode.Text <> curWpt.DispMode Then
            curWpt.DispMode = tbDispMode.Text
            modified = True
        End If


        ' The time changes only when some field changed.
        If modified Then curWpt.Time = Now()

        ' The waypoint collection is keyed by name, so a rename adds a copy under the new name
        ' before removing the old key. Route points are then matched on curWpt.Name, which still
        ' holds the old name.
        If tbWpt.Text <> curWpt.Name Then
            Dim wNew As New WPT(tbWpt.Text, curWpt.Loc.Lat, curWpt.Loc.Lon, curWpt.Ele, curWpt.Sym, curWpt.Cmt)
            wNew.XSym = curWpt.XSym
            wNew.DispMode = curWpt.DispMode
            wNew.Desc = curWpt.Desc
            wNew.Depth = curWpt.Depth
            wNew.Time = Now()
            useGPX.insert_wpt(wNew, useGPX.wptColl)
            useGPX.wptColl.Remove(curWpt.Name)

            For Each r As RTE In useGPX.rteColl
                For Each pt As RTEPT In r.RteWptColl
                    If pt.Name = curWpt.Name Then
                        pt.Name = tbWpt.Text
                    End If

                Next

            Next
            ' A rename reports NEW_WPT and returns here, so no other return code is sent.
            frmXl8.formRtn("NEW_WPT", "")
            Me.Close()
            Exit Sub
        End If

        ' A comment or symbol change reports FORM_MODIFIED, which takes precedence over a plain
        ' MODIFIED.
        If cmt_mod Then
            frmXl8.formRtn("FORM_MODIFIED", "")
        ElseIf modified Then
            frmXl8.formRtn("MODIFIED", "")
        Else
            MsgBox("Nothing modified.")
            frmXl8.formRtn("OK", "")
        End If
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        frmXl8.formRtn("CANCEL", "")
        Me.Close()
    End Sub

    Private Sub tbLat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLat.Leave
        Dim in_lat As String = tbLat.Text
        Dim testCoord As Coord

        ' Check to see if proper format was used for input..print the value in Lat
        ' if it has been set, indicating that the input was OK, else beep and reset
        ' the entry

        MsgBox(in_lat)
        testCoord = New Coord(If(IsNumeric(in_lat), in_lat, "0"), 0)
        ' Input counts as valid only when the Coord built from it prints back the identical text.
        ' Other spellings of a number, such as "45.10", are rejected and the stored value is
        ' restored. Text that is not a number, or none, is tested as "0" and rejected the same way.
        If testCoord.Lat.ToString <> in_lat Then
            MsgBox(in_lat + " Is not a valid Latitude - values must be between 90 and -90")
            tbLat.Text = curWpt.Loc.Lat
        End If

    End Sub

    Private Sub tbLon_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLon.Leave
        Dim in_lon As String
        Dim testCoord As Coord

        ' Check to see if proper format was used for input..print the value in Lon
        ' if it has been set, indicating that the input was OK, else beep and reset
        ' the entry
        in_lon = tbLon.Text
        MsgBox(in_lon)
        testCoord = New Coord(0, If(IsNumeric(in_lon), in_lon, "0"))
        If testCoord.Lon.ToString <> in_lon Then
            MsgBox(in_lon + " Is not a valid Longitude - values must be between 180 and -180")
            tbLon.Text = curWpt.Loc.Lon
        End If

    End Sub
End Class
