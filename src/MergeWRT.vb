''' <summary>
''' Merges routes and tracks from other GPX files into a GPX data set that is already loaded.
''' loadWRT must run before the form loads, because the Load handler reads the shared existingGPX.
''' Each file button reads one file through the shared reader into its own staging GPXdata, checks
''' the vendor, and can convert routes to tracks. It then finds entries whose names are already in
''' use and records an overwrite choice. The merge button copies the staged items into the existing
''' collections by name, counts the changes, and tells frmXl8 when anything changed.
''' </summary>
Public Class MergeWRT

    Private existingGPX As GPXdata
    Private rteGPX As GPXdata
    Private trkGPX As GPXdata
    Private gpxReader As CGPX8
    ''' <summary>
    ''' Set by the duplicate prompts: when True, staged items replace existing items of the same
    ''' name; when False, those items are skipped at merge.
    ''' </summary>
    Private rteOverwrite As Boolean
    Private trkOverwrite As Boolean
    Private WRTreturn As CGPX8.Status = CGPX8.Status.OK
    ''' <summary>
    ''' Counts added or replaced items since the form loaded, across every merge click; it is reset
    ''' only in the Load handler.
    ''' </summary>
    Private Modified As Integer

    ''' <summary>
    ''' Keeps references to the caller's data and reader, so the merge changes the caller's
    ''' existingGPX object directly.
    ''' </summary>
    Friend Sub loadWRT(ByRef data As GPXdata, ByRef c8 As CGPX8, ByVal wFname As String)
        existingGPX = data
        tbWptFile.Text = wFname
        gpxReader = c8
    End Sub

    ''' <summary>
    ''' Shows the totals of the target data and clears any pending counts and the change counter
    ''' each time the form loads.
    ''' </summary>
    Friend Sub MergeWRT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tbFromVendor.Text = existingGPX.fromVendor
        tbFromSet.Text = existingGPX.fromSetName
        tbWaypoints.Text = existingGPX.wptColl.Count
        tbRoutes.Text = existingGPX.rteColl.Count
        tbTracks.Text = existingGPX.trkColl.Count
        tbRtePending.Text = ""
        tbTrkPending.Text = ""
        cbRte2Trk.Checked = False
        Modified = 0
    End Sub

    Private Sub btnRteFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRteFile.Click
        Dim ret As DialogResult
        Dim msg As String = ""
        Dim dupCtr As Integer = 0
        Dim readRet As CGPX8.Status
        Dim ofd As New OpenFileDialog
        ofd.Filter = "GPX Files (*.gpx)|*.gpx"
        ' DeLorme files start the dialog in the Navigation folder under the configured documents
        ' path; other vendors use the dialog's default folder.
        If existingGPX.fromVendor = "DeLorme" Then
            ofd.InitialDirectory = My.Settings.DeLormeDocs & "\Navigation"
        End If
        ret = ofd.ShowDialog
        If ret = DialogResult.OK Then
            ' The chosen path is compared with the waypoint file name so a file cannot be merged
            ' into itself.
            If ofd.FileName = tbWptFile.Text Then
                MsgBox("Can't merge with same file", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            ' Any earlier staged route file is cleared and replaced, so only the last chosen file
            ' is merged.
            If Not rteGPX Is Nothing Then
                rteGPX.clear()
            End If
            rteGPX = New GPXdata
            tbRouteFile.Text = ofd.FileName
            readRet = gpxReader.readGPX(rteGPX, tbRouteFile.Text, msg)
            ' A WARN status is shown but loading goes on; any other status other than OK stops
            ' before the vendor check.
            If readRet = CGPX8.Status.WARN Then
                MsgBox(msg, MsgBoxStyle.Information)
            ElseIf readRet <> CGPX8.Status.OK Then
                MsgBox(msg, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' A vendor mismatch needs confirmation; answering No discards the staged data and the
            ' file name.
            If rteGPX.fromVendor <> existingGPX.fromVendor Then
                Dim newmsg As String
                Dim mret As MsgBoxResult
                newmsg = "Vendor(" & rteGPX.fromVendor & ") in route file doesn't appear to be the same as Waypoint file" & vbCrLf & _
                    "Do you want to use it anyway?"
                mret = MsgBox(newmsg, MsgBoxStyle.YesNo)
                If mret = MsgBoxResult.No Then
                    rteGPX.clear()
                    tbRouteFile.Text = ""
                    Exit Sub
                End If
            End If
            'check for duplicate routes
            msg = ""
            For Each r In rteGPX.rteColl
                If existingGPX.rteColl.Contains(r.name) Then
                    ' A string length used as a condition is True when it is not zero, so the
                    ' first name gets the prefix and later names get commas.
                    If msg.Length Then
                        msg += ", " & r.name
                    Else
                        msg = "Duplicate route(s): " & r.name
                    End If
                    dupCtr += 1
                End If
            Next
            ' Reset for each new file so an earlier answer does not carry over.
            rteOverwrite = False
            If dupCtr > 0 Then
                Dim mret As MsgBoxResult
                Dim newmsg As String
                ' When every staged route is a duplicate, an OK/Cancel prompt is used and the flag
                ' is set before the answer is checked, so OK means overwrite. A partial match asks
                ' Yes/No/Cancel, and No merges only the new names.
                If dupCtr = rteGPX.rteColl.Count Then
                    newmsg = CStr(dupCtr) & "Duplicate Route(s) found in merge file:" & vbCrLf & msg & vbCrLf & _
                        "Do you want to OverWrite all?"
                    mret = MsgBox(newmsg, MsgBoxStyle.OkCancel)
                    rteOverwrite = True
                Else
                    newmsg = CStr(dupCtr) & "Duplicate Route(s) found in merge file:" & vbCrLf & msg & vbCrLf & _
                        "Do you want to OverWrite duplciates?"
                    mret = MsgBox(newmsg, MsgBoxStyle.YesNoCancel)
                End If
                If mret = MsgBoxResult.Cancel Then
                    rteGPX.clear()
                    tbRouteFile.Text = ""
                    Exit Sub
                ElseIf mret = MsgBoxResult.Yes Then
                    rteOverwrite = True
                End If
            End If
            ' Merging becomes possible as soon as one file is staged; the pending box shows how
            ' many routes the merge would bring in.
            btnMerge.Enabled = True
            tbRtePending.Text = rteGPX.rteColl.Count
        End If 'dialog cancel
    End Sub

    Private Sub btnTrack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrack.Click
        Dim ret As DialogResult
        Dim msg As String = ""
        Dim dupCtr As Integer = 0
        Dim readRet As CGPX8.Status
        Dim ofd As New OpenFileDialog
        ofd.Filter = "GPX Files (*.gpx)|*.gpx"
        If existingGPX.fromVendor = "DeLorme" Then
            ' Track files start in the Export folder instead of Navigation.
            ofd.InitialDirectory = My.Settings.DeLormeDocs & "\Export"
        End If
        ret = ofd.ShowDialog
        If ret = DialogResult.OK Then
            If ofd.FileName = tbWptFile.Text Then
                MsgBox("Can't merge with same file", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            tbTrackFile.Text = ofd.FileName
            If Not trkGPX Is Nothing Then
                trkGPX.clear()
            End If
            trkGPX = New GPXdata
            readRet = gpxReader.readGPX(trkGPX, tbTrackFile.Text, msg)
            If readRet = CGPX8.Status.WARN Then
                MsgBox(msg, MsgBoxStyle.Information)
            ElseIf readRet <> CGPX8.Status.OK Then
                MsgBox(msg, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If trkGPX.fromVendor <> existingGPX.fromVendor Then
                Dim newmsg As String
                Dim ret2 As MsgBoxResult
                newmsg = "Vendor(" & trkGPX.fromVendor & ") in track file doesn't appear to be the same as Waypoint file" & vbCrLf & _
                    "Do you want to use it anyway?"
                ret2 = MsgBox(newmsg, MsgBoxStyle.YesNo)
                If ret2 = MsgBoxResult.No Then
                    trkGPX.clear()
                    tbTrackFile.Text = ""
                    Exit Sub
                End If
            End If
            ' Conversion runs only if the checkbox is ticked before the file is chosen; the file
            ' must contain at least one route.
            If cbRte2Trk.Checked Then
                'convert routes to tracks
                If trkGPX.rteColl.Count < 1 Then
                    MsgBox("No routes in file to convert to tracks!" & vbCrLf & _
                        "Aborting!")
                    trkGPX.clear()
                    tbTrackFile.Text = ""
                    Exit Sub
                End If
                ' msg now collects only the conversion failures, which are shown after the loop.
                msg = ""
                ' Converted tracks are added to the same trkColl as any tracks already in the
                ' file, so the duplicate check below covers both.
                For Each rte In trkGPX.rteColl
                    Try 'but not for duplicates...
                        Dim newTrk As New TRK(rte.Name)
                        If rte.Cmt.length Then
                            newTrk.Cmt = rte.Cmt
                        End If
                        ' An empty description falls back to the comment, so the track still gets
                        ' some text.
                        If rte.Desc.length Then
                            newTrk.Desc = rte.Desc
                        Else
                            newTrk.Desc = rte.Cmt
                        End If
                        Try
                            Dim tseg As New TRKSEG
                            Dim pt As TRKPT
                            Dim ctr As Integer
                            ' Every route point goes into one segment, so each route becomes a
                            ' single-segment track.
                            For Each rtpt In rte.RteWptColl
                                Try
                                    pt = New TRKPT(rtpt.Loc.Lat, rtpt.Loc.Lon)
                                    ' Elevations of 2 or less are stored as 0 and do not mark the
                                    ' track as having elevation. For example, 1.5 becomes 0, while
                                    ' 150 is kept and sets Has_ele.
                                    If rtpt.ele > 2 Then
                                        newTrk.Has_ele = True
                                        pt.Ele = rtpt.ele
                                    Else
                                        pt.Ele = 0
                                    End If
                                    tseg.TrkPtColl.Add(pt)
                                Catch ex As Exception
                                    ' ctr is zero-based and advances even when a point fails, so
                                    ' it gives the point's position in the route; a failing third
                                    ' point reports Trackpoint(2).
                                    msg &= "Failed to add Trackpoint(" & ctr & ")" & vbCrLf
                                End Try
                                ctr += 1
                            Next
                            newTrk.TrkSegColl.Add(tseg)
                        Catch ex As Exception
                            msg &= "Failed to add TrackSegment" & vbCrLf
                        End Try
                        ' The route name is the collection key, so a second route with the same
                        ' name throws here and is reported by the outer handler.
                        trkGPX.trkColl.Add(newTrk, rte.Name)
                    Catch ex As Exception
                        msg += "Failed to add Track - duplicate name(" & rte.Name & vbCrLf
                    End Try
                Next
                If msg.Length Then MsgBox(msg, MsgBoxStyle.Exclamation)
            End If
            'check for duplicate tracks
            msg = ""
            For Each r In trkGPX.trkColl
                If existingGPX.trkColl.Contains(r.name) Then
                    If msg.Length Then
                        msg += ", " & r.name
                    Else
                        msg = "Duplicate Track(s): " & r.name
                    End If
                    dupCtr += 1
                End If
            Next
            trkOverwrite = False
            ' Any non-zero count counts as True here.
            If dupCtr Then
                Dim mret As MsgBoxResult
                Dim newmsg As String
                ' This follows the same rules as the route prompt: when all tracks are duplicates,
                ' OK overwrites; when only some are, No skips the duplicates.
                If dupCtr = trkGPX.trkColl.Count Then
                    newmsg = CStr(dupCtr) & "Duplicate Tracks(s) found in merge file:" & vbCrLf & msg & vbCrLf & _
                        "Do you want to OverWrite all?"
                    mret = MsgBox(newmsg, MsgBoxStyle.OkCancel)
                    trkOverwrite = True
                Else
                    newmsg = CStr(dupCtr) & "Duplicate Track(s) found in merge file:" & vbCrLf & msg & vbCrLf & _
                        "Do you want to OverWrite duplicates?"
                    mret = MsgBox(newmsg, MsgBoxStyle.YesNoCancel)
                End If
                If mret = MsgBoxResult.Cancel Then
                    trkGPX.clear()
                    tbTrackFile.Text = ""
                    Exit Sub
                ElseIf mret = MsgBoxResult.Yes Then
                    trkOverwrite = True
                End If
            End If
            btnMerge.Enabled = True
            tbTrkPending.Text = trkGPX.trkColl.Count
        End If 'dialog cancel
    End Sub
    Private Sub btnMerge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMerge.Click
        ' The staging sets are Nothing until a file has been chosen, so either part can be merged
        ' alone.
        If Not rteGPX Is Nothing Then
            ' For example, if the existing routes are A and B and the staged routes are B and C, C
            ' is always added. B is replaced only when overwrite is set, which gives Modified 2 in
            ' that case and 1 otherwise.
            For Each rte In rteGPX.rteColl
                If existingGPX.rteColl.Contains(rte.name) Then
                    If rteOverwrite Then
                        ' Remove and then Add so the name key points at the staged item; the
                        ' replaced item moves to the end of the collection order.
                        existingGPX.rteColl.Remove(rte.name)
                        existingGPX.rteColl.Add(rte, rte.name)
                        Modified += 1
                    End If
                Else
                    existingGPX.rteColl.Add(rte, rte.name)
                    Modified += 1
                End If
            Next
            ' Clearing the staged set means a second merge click adds nothing again.
            rteGPX.clear()
        End If
        tbRtePending.Text = ""
        tbRoutes.Text = existingGPX.rteColl.Count
        tbRouteFile.Text = ""
        If Not trkGPX Is Nothing Then
            For Each trkItem In trkGPX.trkColl
                If existingGPX.trkColl.Contains(trkItem.name) Then
                    If trkOverwrite Then
                        existingGPX.trkColl.Remove(trkItem.name)
                        existingGPX.trkColl.Add(trkItem, trkItem.name)
                        Modified += 1
                    End If
                Else
                    existingGPX.trkColl.Add(trkItem, trkItem.name)
                    Modified += 1
                End If
            Next
            trkGPX.clear()
        End If
        tbTrkPending.Text = ""
        tbTracks.Text = existingGPX.trkColl.Count
        tbTrackFile.Text = ""
        btnMerge.Enabled = False
        cbRte2Trk.Checked = False
        ' The notification is sent only when at least one item was added or replaced since the
        ' form loaded.
        If Modified > 0 Then frmXl8.formRtn("MODIFIED", "")
    End Sub
End Class
