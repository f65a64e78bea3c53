Imports <xmlns:g="http://www.topografix.com/GPX/1/1">
Imports <xmlns:k="http://www.opengis.net/kml/2.2">

Public Class GenerateTests

    ''' <summary>
    ''' Opens a fresh main window and clicks the generate menu item. The action run on the
    ''' ValidateSet form picks the set and column count, then presses Generate with the target and
    ''' any further answers queued. It captures the messages and closes the form.
    ''' </summary>
    Private Shared Function Generate(setIndex As Integer, columns As String, target As String, ParamArray more As Object()) As String
        Dim main = StartMain()
        Dim shown As String = ""
        Dim generateFile As Action(Of Form) =
            Sub(f)
                Dim v = DirectCast(f, ValidateSet)
                v.lbValSet.SelectedIndex = setIndex
                v.mtbColumns.Text = columns
                ' The target answers the save dialog. With no column count the caller passes "No"
                ' here instead, to answer the continue question.
                Using answers As New DialogAnswers(New Object() {target}.Concat(more).ToArray())
                    v.btnGenerate.PerformClick()
                    shown = answers.Text
                End Using
                v.Close()
            End Sub
        Using New DialogAnswers(generateFile)
            main.GenerateValidationFileToolStripMenuItem.PerformClick()
        End Using
        main.Close()
        Return shown
    End Function

    <Fact>
    Public Sub GenerateWritesOneWaypointPerSymbolOnTheShownGrid()
        Dim target = OutFile("garmin-set.gpx")
        Dim shown = Generate(0, "10", target)
        Assert.DoesNotContain("Parameter Errors", shown)
        Assert.Contains("Generation Successful", shown)
        Dim points = XDocument.Load(target)...<g:wpt>.ToArray()
        ' For set 0 with 10 columns, one waypoint is written per symbol, 16 in all.
        Assert.Equal(16, points.Length)
        Assert.Equal({"Default", "Airport", "Boat Ramp"}, points.Take(3).Select(Function(p) p.<g:name>.Value).ToArray())
        ' The second point's latitude is the base latitude plus one row offset. The third point
        ' lies one column offset east of the second.
        Assert.Equal(Settings.GEN_Latitude + Settings.GEN_Row_Offset, CDbl(points(1).@lat), 6)
        Assert.Equal(Settings.GEN_Col_Offset, CDbl(points(2).@lon) - CDbl(points(1).@lon), 6)
    End Sub

    <Fact>
    Public Sub GenerateAsksBeforeGoingOnWithoutAColumnCount()
        Assert.Equal("Parameter Errors: Do You want to continue?", Generate(0, "", "No"))
    End Sub

    <Fact>
    Public Sub GenerateKmlForKmlGoogleLinksTheGoogleIcons()
        Dim target = OutFile("google-set.kml")
        ' KML sets open a comment dialog during generation, and this action accepts it.
        Dim ok As Action(Of Form) = Sub(f) DirectCast(f, CmtDialog).OK_Button.PerformClick()
        Assert.Contains("Generation Successful", Generate(5, "10", target, ok))
        Dim hrefs = XDocument.Load(target)...<k:href>.Select(Function(h) h.Value).ToArray()
        Assert.NotEmpty(hrefs)
        Assert.All(hrefs, Sub(h) Assert.StartsWith(Settings.KML_Icons_Google, h))
    End Sub
End Class
