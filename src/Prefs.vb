''' <summary>
''' Preferences form that loads the stored output, color, unit and splitter settings into its
''' controls on Load and writes them back to My.Settings when it closes, unless Cancel was pressed.
''' The color picker list is filled from two collections that LoadColors builds through the CGPX8
''' object; the cbCsetTrack checkbox decides which of the two lbPathColor shows. Picking a list
''' entry previews it and its counterpart from getBGR, and btnSetColor copies the name into the
''' textbox chosen by the rbtnSET radio buttons. Those textboxes are what FormClosed saves.
''' </summary>
Public Class Prefs
    Dim cgpx As CGPX8

    Dim TrkColors As New Collection
    Dim MyColors As New Collection
    Dim Trk_color As String

    Dim Cancel As Boolean = False

    ''' <summary>
    ''' Remaps a few names before Color.FromName and passes every other name through unchanged, e.g.
    ''' "DarkGreen" shows as "Green" and "Green" shows as "LimeGreen". Only the preview swatches use
    ''' this; the names stored in settings stay unmapped.
    ''' </summary>
    Private Function ColorSwap(ByVal cname As String) As System.Drawing.Color
        Select Case cname
            Case "DarkYellow"
                cname = "Gold"
            Case "Green"
                cname = "LimeGreen"
            Case "DarkGreen"
                cname = "Green"
        End Select
        Return Color.FromName(cname)
    End Function
    Private Sub lbPathColor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbPathColor.SelectedIndexChanged
        Dim colorName As String
        Dim invColorName As String = ""
        ' Needs cgpx, so LoadColors must run before the list can be used. Clearing the list
        ' leaves no selection, and there is nothing to show then.
        If lbPathColor.SelectedIndex < 0 Then Exit Sub
        colorName = lbPathColor.Items(lbPathColor.SelectedIndex).ToString
        tbShowPathColor.BackColor = ColorSwap(colorName)

        ' getBGR is given the selected name, and invColorName is read afterwards to colour the
        ' second swatch.
        cgpx.getBGR(colorName, invColorName)
        tbShowInvColor.BackColor = ColorSwap(invColorName)

    End Sub
    ''' <summary>
    ''' Each collection is filled only while it is empty, so calling this again does not add
    ''' duplicate entries. The first fill also turns KML_CSS_Trk on and shows the track list, so the
    ''' form starts on the "Trk" set.
    ''' </summary>
    Friend Sub LoadColors(ByRef c As CGPX8)
        cgpx = c
        If TrkColors.Count < 1 Then
            cgpx.buildColorList("Trk", TrkColors)

            My.Settings.KML_CSS_Trk = True
            setColorList("Trk")
        End If
        If MyColors.Count < 1 Then cgpx.buildColorList("My", MyColors)
    End Sub
    ''' <summary>
    ''' "My" shows MyColors and any other value shows TrkColors. Clearing the items drops the
    ''' selection, which the SelectedIndexChanged handler guards against.
    ''' </summary>
    Private Sub setColorList(ByVal list As Object)
        lbPathColor.Items.Clear()

        Dim tmpS As Object
        Dim tmpT As Object
        If list = "My" Then
            For Each tmpS In MyColors
                lbPathColor.Items.Add(tmpS)
            Next
        Else ' use TRKcolor collection
            For Each tmpT In TrkColors
                lbPathColor.Items.Add(tmpT)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Acts only in automatic color mode: track, name and icon all take tcolor, and the route color
    ''' is whatever getBGR returns for tcolor. With auto off, the user's saved colors are left as
    ''' they are.
    ''' </summary>
    Friend Sub SetColors(ByRef tcolor As String, ByRef c As CGPX8)
        If My.Settings.KML_Color_Auto Then
            My.Settings.KML_CSS_Trk = True
            My.Settings.KML_Track_Color = tcolor

            'Icons/text goldenrod / igc bright yellow
            My.Settings.KML_Name_Color = tcolor
            My.Settings.KML_Icon_Color = tcolor

            c.getBGR(tcolor, My.Settings.KML_Route_Color)
        End If ' else use the color settings as selected.
    End Sub
    ''' <summary>
    ''' Any close that is not through btnCancel, including the window's close box, saves every
    ''' control. After a cancel the flag is reset, so the next close saves again.
    ''' </summary>
    Private Sub Prefs_FormClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosed
        If Cancel Then
            Cancel = False
        Else
            'color settings
            My.Settings.KML_Icon_Color = tbICONcolor.Text
            My.Settings.KML_Name_Color = tbTEXTcolor.Text
            My.Settings.KML_Route_Color = tbRTEcolor.Text
            My.Settings.KML_Track_Color = tbTRKcolor.Text

            My.Settings.KML_PMS_Route = rbtnPMSroute.Checked
            My.Settings.KML_PMS_A2Z = rbtnPMSa2z.Checked
            My.Settings.KML_PMS_Z2A = rbtnPMSz2a.Checked
            My.Settings.KML_PMS_None = rbtnPMSnone.Checked

            'color management
            My.Settings.KML_Color_Auto = cbColorAuto.Checked
            My.Settings.KML_CSS_Trk = cbCsetTrack.Checked

            My.Settings.KML_Icon_ColoredSet = cbColoredSet.Checked

            '///output
            My.Settings.KML_OUT_Tracks = cbOutTracks.Checked
            My.Settings.KML_OUT_Routes = cbOutRoutes.Checked
            My.Settings.KML_OUT_Points = cbOutPoints.Checked

            '///some more properties for the output
            My.Settings.KML_Track_Width = tbTRKwidth.Text
            My.Settings.KML_Route_Width = tbRTEwidth.Text

            My.Settings.KML_Icon_Scale = tbICONscale.Text
            My.Settings.KML_Name_Scale = tbTEXTscale.Text

            My.Settings.KML_Name_Opacity = tbTEXTopacity.Text
            My.Settings.KML_Icon_Opacity = tbICONopacity.Text
            My.Settings.KML_Track_Opacity = tbTRKopacity.Text
            My.Settings.KML_Route_Opacity = tbRTEopacity.Text

            ' Compared with the old setting before it is overwritten below, so the open waypoint
            ' editor is converted only when the unit choice actually changed.
            If My.Settings.Metric <> cbMetric.Checked Then 'then convert all 
                ' An empty elevation skips the conversion, and a depth that is not a number is taken
                ' as 0.
                If WptEdit.tbEle.Text.Length Then
                    Dim wele As Double = CDbl(WptEdit.tbEle.Text)
                    Dim wdepth As Double = If(IsNumeric(WptEdit.tbDepth.Text), CDbl(WptEdit.tbDepth.Text), 0) 'store it
                    Dim ele As Double
                    Dim depth As Double

                    ' Checked means the user switched to metric, so the values in the editor are
                    ' still in feet; e.g. 100 feet goes through Feet2Meters.
                    If cbMetric.Checked Then
                        WptEdit.lblEleUnits.Text = "Meters"
                        ele = Feet2Meters(wele)
                        depth = Feet2Meters(wdepth)
                    Else
                        WptEdit.lblEleUnits.Text = "Feet"
                        ele = Meters2Feet(wele)
                        depth = Meters2Feet(wdepth)
                    End If

                    WptEdit.tbEle.Text = ele
                    WptEdit.tbDepth.Text = depth
                End If


                ' Saved only after the conversion so the comparison above saw the previous unit.
                My.Settings.Metric = cbMetric.Checked
            End If

            'splitter prefs
            My.Settings.WRT_Endura = cbEnduraWRT.Checked
            My.Settings.EnduraInput = cbEndura.Checked
            My.Settings.WRT_DeLorme = cbDeLormeWRT.Checked
            My.Settings.DeLormeDocs = tbDeLormeDocs.Text

        End If
    End Sub


    Private Sub Prefs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starting on "none" makes btnSetColor do nothing until the user picks a target.
        rbtnSETnone.Checked = True
        tbICONcolor.Text = My.Settings.KML_Icon_Color
        tbTEXTcolor.Text = My.Settings.KML_Name_Color
        tbRTEcolor.Text = My.Settings.KML_Route_Color
        tbTRKcolor.Text = My.Settings.KML_Track_Color

        rbtnPMSa2z.Checked = My.Settings.KML_PMS_A2Z
        rbtnPMSz2a.Checked = My.Settings.KML_PMS_Z2A
        rbtnPMSnone.Checked = My.Settings.KML_PMS_None
        rbtnPMSroute.Checked = My.Settings.KML_PMS_Route

        cbColorAuto.Checked = My.Settings.KML_Color_Auto
        cbColoredSet.Checked = My.Settings.KML_Icon_ColoredSet
        ' Setting this raises cbCsetTrack_CheckedChanged, which reloads lbPathColor with the
        ' matching color set.
        cbCsetTrack.Checked = My.Settings.KML_CSS_Trk
        cbOutTracks.Checked = My.Settings.KML_OUT_Tracks
        cbOutRoutes.Checked = My.Settings.KML_OUT_Routes
        cbOutPoints.Checked = My.Settings.KML_OUT_Points

        tbTRKwidth.Text = My.Settings.KML_Track_Width
        tbRTEwidth.Text = My.Settings.KML_Route_Width

        tbICONscale.Text = My.Settings.KML_Icon_Scale
        tbTEXTscale.Text = My.Settings.KML_Name_Scale

        tbTEXTopacity.Text = My.Settings.KML_Name_Opacity
        tbICONopacity.Text = My.Settings.KML_Icon_Opacity
        tbTRKopacity.Text = My.Settings.KML_Track_Opacity
        tbRTEopacity.Text = My.Settings.KML_Route_Opacity

        cbMetric.Checked = My.Settings.Metric
        'Splitter prefs
        cbEnduraWRT.Checked = My.Settings.WRT_Endura
        cbEndura.Checked = My.Settings.EnduraInput
        cbDeLormeWRT.Checked = My.Settings.WRT_DeLorme
        tbDeLormeDocs.Text = My.Settings.DeLormeDocs

    End Sub

    Private Sub cbColorAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbColorAuto.CheckedChanged
        ' Automatic coloring depends on the track color set, so turning it on also turns that set
        ' on.
        If cbColorAuto.Checked And Not cbCsetTrack.Checked Then cbCsetTrack.Checked = True

    End Sub

    Private Sub cbCsetTrack_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCsetTrack.CheckedChanged
        ' The reverse rule: leaving the track set cancels automatic coloring. Then the list is
        ' refilled to match the checkbox.
        If Not cbCsetTrack.Checked And cbColorAuto.Checked Then cbColorAuto.Checked = False

        If cbCsetTrack.Checked Then
            setColorList("Trk")
        Else
            setColorList("My")
        End If
    End Sub

    Private Sub btnSetColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetColor.Click

        ' Does nothing with no target chosen or no list entry selected.
        If rbtnSETnone.Checked Or lbPathColor.SelectedIndex < 0 Then Exit Sub

        Dim sel As Integer = lbPathColor.SelectedIndex
        ' Each checked target textbox gets the selected name; these textboxes are what FormClosed
        ' saves.
        If rbtnSETicon.Checked Then
            tbICONcolor.Text = lbPathColor.Items(sel)
        End If
        If rbtnSETtext.Checked Then
            tbTEXTcolor.Text = lbPathColor.Items(sel)
        End If

        If rbtnSETtrack.Checked Then
            tbTRKcolor.Text = lbPathColor.Items(sel)
        End If
        If rbtnSETroute.Checked Then
            tbRTEcolor.Text = lbPathColor.Items(sel)
        End If

    End Sub

    Private Sub rbtnSETtrack_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnSETtrack.CheckedChanged
        If rbtnSETtrack.Checked Then
            ' Moves the list selection to the color already set for tracks so the preview shows
            ' it. A name missing from the current list leaves the selection as it was. The three
            ' handlers below do the same for routes, icons and text.
            Dim index As Integer = lbPathColor.Items.IndexOf(tbTRKcolor.Text)
            If index >= 0 Then lbPathColor.SelectedIndex = index
        End If
    End Sub

    Private Sub rbtnSETroute_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnSETroute.CheckedChanged
        If rbtnSETroute.Checked Then
            Dim index As Integer = lbPathColor.Items.IndexOf(tbRTEcolor.Text)
            If index >= 0 Then lbPathColor.SelectedIndex = index
        End If
    End Sub

    Private Sub rbtnSETicon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnSETicon.CheckedChanged
        If rbtnSETicon.Checked Then
            Dim index As Integer = lbPathColor.Items.IndexOf(tbICONcolor.Text)
            If index >= 0 Then lbPathColor.SelectedIndex = index
        End If
    End Sub

    Private Sub rbtnSETtext_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnSETtext.CheckedChanged
        If rbtnSETtext.Checked Then
            Dim index As Integer = lbPathColor.Items.IndexOf(tbTEXTcolor.Text)
            If index >= 0 Then lbPathColor.SelectedIndex = index
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' The flag tells Prefs_FormClosed to skip saving.
        Cancel = True
        Me.Close()
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

End Class
