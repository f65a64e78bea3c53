Imports System.Reflection
Imports App = ZalneVio.My

Public Class EditTests

    ''' <summary>
    ''' Selects the row and clicks Edit Waypoint, handing the outer answer scope an action that runs
    ''' on the WptEdit form. The action applies the caller's edit and presses Save inside an inner
    ''' scope, so Save's messages land in shown. It then presses Cancel if the form is still open.
    ''' The result is Save's messages followed by whatever the outer scope collected.
    ''' </summary>
    Private Shared Function EditRow(main As frmXl8, row As Integer, edit As Action(Of WptEdit), ParamArray more As Object()) As String
        Dim shown As String = ""
        main.lvWpts.Items(row).Selected = True
        Dim editor As Action(Of Form) =
            Sub(f)
                Dim w = DirectCast(f, WptEdit)
                edit(w)
                Using answers As New DialogAnswers(more)
                    w.btnSave.PerformClick()
                    shown = answers.Text
                End Using
                ' A refused save leaves the editor visible. Cancel closes it so that the Edit menu
                ' click can return.
                If w.Visible Then w.btnCancel.PerformClick()
            End Sub
        Using answers As New DialogAnswers(editor)
            main.EditWaypointStripMenuItem.PerformClick()
            ' The editor action has already set shown by the time the click returns, so Save's
            ' messages come first in the result.
            Return shown & answers.Text
        End Using
    End Function

    <Fact>
    Public Sub RenamingAWaypointResortsTheListAndRenamesRoutePoints()
        Dim main = ApplyInMain("garmin.gpx", 1)
        ' Row 1 is "Lot" in the sorted list. Renaming it must also rename the matching point of
        ' route "Loop".
        Dim shown = EditRow(main, 1, Sub(w)
                                         w.tbWpt.Text = "Car Park"
                                         w.tbCmt.Text = "Paved"
                                     End Sub)
        Assert.Contains("Waypoint name changed, inserted in sequence", shown)
        ' The list stays alphabetical, so "Car Park" lands between Camp and Start.
        Assert.Equal({"Camp", "Car Park", "Start"}, Column(main.lvWpts, 0))
        Assert.Equal("Paved", main.myGPX.wptColl("Car Park").Cmt)
        Dim route As RTE = main.myGPX.rteColl("Loop")
        Assert.Equal("Car Park", route.RteWptColl(1).Name)
        main.Close()
    End Sub

    <Fact>
    Public Sub EditingElevationInFeetStoresMetresAndShowsTheNewSymbol()
        Dim main = ApplyInMain("garmin.gpx", 1)
        EditRow(main, 0, Sub(w)
                             ' Elevation is stored in metres and shown in feet. A stored 120.5 m
                             ' appears as 395 (120.5 / 0.3048 ≈ 395.3), and the 1000 ft entered is
                             ' stored as 304.8 m.
                             Assert.Equal("395", w.tbEle.Text)
                             w.tbEle.Text = "1000"
                             w.lbXSym.SelectedItem = "Picnic"
                         End Sub)
        Dim camp As WPT = main.myGPX.wptColl("Camp")
        Assert.Equal(304.8, CDbl(camp.Ele), 1)
        ' Sub-item 2 is the symbol column.
        Assert.Equal({"Camp", "Picnic"}, {main.lvWpts.Items(0).Text, main.lvWpts.Items(0).SubItems(2).Text})
        main.Close()
    End Sub

    <Fact>
    Public Sub EditRefusesAnEmptyNameOrCoordinateAndADuplicateName()
        Dim main = ApplyInMain("garmin.gpx", 1)
        ' Each refused edit leaves the data as it was, which the final list check confirms.
        Assert.Contains("Waypoint must have a name!", EditRow(main, 0, Sub(w) w.tbWpt.Text = ""))
        Assert.Contains("Coordinates must have a value!", EditRow(main, 0, Sub(w) w.tbLat.Text = ""))
        Assert.Contains("Waypoint with that name already exists", EditRow(main, 0, Sub(w) w.tbWpt.Text = "Start"))
        ' tbLat_Leave is private, so reflection invokes it with the latitude box as sender. Its
        ' message is caught by the inner scope.
        Dim leave = GetType(WptEdit).GetMethod("tbLat_Leave", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim refused As String = ""
        EditRow(main, 0, Sub(w)
                             w.tbLat.Text = ""
                             Using answers As New DialogAnswers()
                                 leave.Invoke(w, {w.tbLat, EventArgs.Empty})
                                 refused = answers.Text
                             End Using
                         End Sub)
        Assert.Contains(" Is not a valid Latitude", refused)
        Assert.Equal({"Camp", "Lot", "Start"}, Column(main.lvWpts, 0))
        main.Close()
    End Sub

    <Fact>
    Public Sub EditTakesDepthInTheShownUnitsAndRefusesTextThatIsNotANumber()
        Dim main = ApplyInMain("garmin.gpx", 1)
        Dim camp As WPT = main.myGPX.wptColl("Camp")
        camp.Depth = 10
        ' A depth of 10 m shows as 33 ft (10 / 0.3048 ≈ 32.8), and saving the unchanged form
        ' reports nothing modified.
        Assert.Contains("Nothing modified.", EditRow(main, 0, Sub(w) Assert.Equal("33", w.tbDepth.Text)))
        Assert.Contains("Elevation and depth must be numbers!", EditRow(main, 0, Sub(w) w.tbEle.Text = "high"))
        ' An empty depth is saved as 0.
        EditRow(main, 0, Sub(w) w.tbDepth.Text = "")
        Assert.Equal(0.0, CDbl(camp.Depth))
        ' The saved unit rules the editor, with no Preferences window open.
        Settings.Metric = True
        ' Finally puts feet back so that later tests see the editor in feet. In metres the same
        ' elevation shows as 120.5, and a depth of -5 is stored as 5.
        Try
            EditRow(main, 0, Sub(w)
                                 Assert.Equal({"120.5", "Meters"}, {w.tbEle.Text, w.lblEleUnits.Text})
                                 w.tbDepth.Text = "-5"
                             End Sub)
        Finally
            Settings.Metric = False
        End Try
        Assert.Equal(5.0, CDbl(camp.Depth))
        main.Close()
    End Sub

    <Fact>
    Public Sub FindSelectsAnExactOrPartNameAndReportsNotFound()
        Dim main = ApplyInMain("garmin.gpx", 1)
        ' The key-up handler is private and is called through reflection with an Enter key. A
        ' leading "%" searches for names containing the rest, so "%tar" selects row 2, "Start".
        ' The plain "start" search matches exactly and is not found.
        Dim find = GetType(frmXl8).GetMethod("tstbFind_keyUp", BindingFlags.NonPublic Or BindingFlags.Instance)
        main.tstbFind.Text = "%tar"
        find.Invoke(main, {main.tstbFind, New KeyEventArgs(Keys.Enter)})
        Assert.Equal({2}, main.lvWpts.SelectedIndices.Cast(Of Integer).ToArray())
        Using answers As New DialogAnswers()
            main.tstbFind.Text = "start"
            find.Invoke(main, {main.tstbFind, New KeyEventArgs(Keys.Enter)})
            main.tstbFind.Text = "%zz"
            find.Invoke(main, {main.tstbFind, New KeyEventArgs(Keys.Enter)})
            ' Each message is cut after its first ": ", leaving only the text that names the
            ' search.
            Assert.Equal({"Waypoint(start) not found", "Waypoint containing(zz) not found"},
                         answers.Shown.Select(Function(m) m.Substring(m.IndexOf(": ") + 2)).ToArray())
        End Using
        main.Close()
    End Sub
End Class
