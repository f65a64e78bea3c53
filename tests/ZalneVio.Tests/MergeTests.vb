''' <summary>
''' These tests drive the main window's two merge windows through their menu items, with the answer
''' scope running an action on each merge form when it opens. The waypoint test merges a second
''' vendor's file into MergeWpt and expects its symbols translated into the input set and the
''' waypoint count refreshed. The route and track tests go through MergeRoutesAndTracks, which runs
''' the caller's steps on MergeWRT and then closes it. Routes are loaded, optionally converted to
''' tracks and merged, and the counts are read back. Merging the same file twice must report
''' duplicates by name and leave the counts at 2 and 4.
''' </summary>
Public Class MergeTests

    <Fact>
    Public Sub WaypointMergeTranslatesIntoTheInSetAndRefreshesTheMainWindow()
        Dim main = OpenInMain("delorme.gpx")
        Dim shown As String = ""
        Dim merge As Action(Of Form) =
            Sub(f)
                Dim m = DirectCast(f, MergeWpt)
                Using New DialogAnswers(DataFile("magellan.gpx"))
                    m.btnMergeFile.PerformClick()
                End Using
                Assert.Equal("Magellan Explorist", m.lbMergeSet.SelectedItem)
                Using answers As New DialogAnswers("OK", "Yes")
                    m.btnCheckSet.PerformClick()
                    m.btnMergeSet.PerformClick()
                    shown = answers.Text
                End Using
                m.Close()
            End Sub
        Using New DialogAnswers(merge)
            main.WaypointToolStripMenuItem.PerformClick()
        End Using
        Assert.Contains("Test - passed", shown)
        Assert.Contains("Merged waypoints will be translated", shown)
        Assert.Equal("5", main.tbWpts.Text)
        Dim symbols = main.myGPX.wptColl.Cast(Of WPT).ToDictionary(Function(w) CStr(w.Name), Function(w) CStr(w.Sym))
        Assert.Equal("Campground", symbols("Creek"))
        Assert.Equal("Picnic", symbols("Lunch"))
        Assert.Equal("Parking", symbols("Lot"))
        main.Close()
    End Sub

    ''' <summary>
    ''' Merge > DeLorme Wpt Rte Trk on the main window: runs the steps in the merge window, then
    ''' closes it.
    ''' </summary>
    Private Shared Sub MergeRoutesAndTracks(main As frmXl8, steps As Action(Of MergeWRT))
        Dim merge As Action(Of Form) =
            Sub(f)
                steps(DirectCast(f, MergeWRT))
                f.Close()
            End Sub
        Using New DialogAnswers(merge)
            main.DeLormeWptRteTrkToolStripMenuItem.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub RouteAndTrackMergeOverwritesConvertsAndRefreshesCounts()
        Dim main = OpenInMain("delorme.gpx")
        MergeRoutesAndTracks(main, Sub(m)
                                       Using New DialogAnswers(DataFile("delorme_rte.gpx"), "Yes")
                                           m.btnRteFile.PerformClick()
                                       End Using
                                       m.cbRte2Trk.Checked = True
                                       Using New DialogAnswers(DataFile("delorme_rte.gpx"))
                                           m.btnTrack.PerformClick()
                                       End Using
                                       m.btnMerge.PerformClick()
                                   End Sub)
        Assert.Equal({"2", "4"}, {main.tbRoutes.Text, main.tbTracks.Text})
        Dim drive = main.myGPX.rteColl.Cast(Of RTE).Single(Function(r) r.Name = "Drive")
        Assert.Equal(44.2, CDbl(drive.RteWptColl(1).Loc.Lat))
        Dim back = main.myGPX.trkColl.Cast(Of TRK).Single(Function(t) t.Name = "Back")
        Dim points = DirectCast(back.TrkSegColl(1), TRKSEG).TrkPtColl.Cast(Of TRKPT).Select(Function(p) CDbl(p.Loc.Lat)).ToArray()
        Assert.Equal({44.21, 44.15, 44.1}, points)
        main.Close()
    End Sub

    <Fact>
    Public Sub RouteToTrackConversionReportsTheRoutesItCouldNotConvert()
        Dim main = OpenInMain("delorme.gpx")
        Dim shown As String = ""
        MergeRoutesAndTracks(main, Sub(m)
                                       m.cbRte2Trk.Checked = True
                                       Using answers As New DialogAnswers(DataFile("delorme_rtetrk.gpx"))
                                           m.btnTrack.PerformClick()
                                           shown = answers.Text
                                       End Using
                                   End Sub)
        Assert.Contains("Failed to add Track - duplicate name(Hill", shown)
        main.Close()
    End Sub

    <Fact>
    Public Sub MergingTheSameFileTwiceFindsTheMergedRoutesAndTracksByName()
        Dim main = OpenInMain("delorme.gpx")
        Dim shown As String = ""
        MergeRoutesAndTracks(main, Sub(m)
                                       For Each answer In {"Yes", "OK"}
                                           Using answers As New DialogAnswers(DataFile("delorme_rte.gpx"), answer)
                                               m.btnRteFile.PerformClick()
                                               shown = answers.Text
                                           End Using
                                           m.cbRte2Trk.Checked = True
                                           Using answers As New DialogAnswers(DataFile("delorme_rte.gpx"), "OK")
                                               m.btnTrack.PerformClick()
                                               shown &= answers.Text
                                           End Using
                                           m.btnMerge.PerformClick()
                                       Next
                                   End Sub)
        Assert.Contains("Duplicate route(s): Drive, Back", shown)
        Assert.Contains("Duplicate Track(s): Drive, Back", shown)
        Assert.Equal({"2", "4"}, {main.tbRoutes.Text, main.tbTracks.Text})
        main.Close()
    End Sub
End Class
