' A Windows form merges waypoints from a second GPX file into a GPXdata set supplied by the
' caller. LoadMergeInfo must run first, since every handler uses the shared CGPX8 and existingGPX
' it stores. Choosing a file reads it into mergeGPX, preselects a set by vendor and enables the
' check button; in this code only a check enables the merge button. A merge finds duplicate names,
' may translate symbols into the existing set, then appends or inserts waypoints into
' existingGPX.wptColl. Duplicate-handling choices are read from application settings when the form
' loads and written back when it closes.
Option Explicit On

Imports Microsoft.VisualBasic.FileIO
Imports System.IO

Public Class MergeWpt
    Dim dsGPX As New DataSet("GPX")
    Dim Vendor As String
    Dim Xdata As CGPX8 'this is the "SHARED" VERSION of CGPX8
    Public mergeGPX As GPXdata  'this will be temporary data structure for merge
    Public existingGPX As GPXdata 'this one is set by form creator.
    Dim formReturn As String
    Dim formLog As String
    Dim set_Array() As String


    Friend Sub LoadMergeInfo(ByRef data As GPXdata, ByRef useCGPX8 As CGPX8)
        Me.Xdata = useCGPX8
        ' ReDim with upper bound LastSet gives LastSet+1 slots, e.g. LastSet 3 gives indexes 0 to
        ' 3, so a list box index can serve directly as a set number.
        ReDim set_Array(Xdata.LastSet) 'last element =last set number
        Xdata.buildSetList(set_Array)
        Me.existingGPX = data
        tbFromVendor.Text = existingGPX.fromVendor
        tbFromSet.Text = existingGPX.fromSetName
        tbPoints.Text = data.wptColl.Count
        tbCaches.Text = ""
        tbMergeCaches.Text = ""
        tbMergePoints.Text = ""
        btnMergeSet.Enabled = False
        lbMergeSet.Enabled = False
        btnCheckSet.Enabled = False
        For Each S As String In set_Array 'load descriptions into box
            lbMergeSet.Items.Add(S)
        Next

    End Sub

    ''' <summary>
    ''' getVendorIndex 
    ''' Set merge "to Set" if vendor match exists
    ''' </summary>
    ''' <returns>Index of matched vendor or -1</returns>
    Private Function getVendorIndex() As Integer
        ' Returns the first set description containing the vendor text, or index 0 when the vendor
        ' is "Unknown" because the first entry already matches; with no match it returns -1 and
        ' clears the selection.
        Dim val As Integer = -1
        Dim indx As Integer
        For Each s As String In set_Array 'loop through Set Descriptions
            If (s.Contains(mergeGPX.fromVendor) Or mergeGPX.fromVendor.Equals("Unknown")) AndAlso val < 0 Then
                val = indx 'copy new index
                Exit For
            End If
            indx = indx + 1
        Next
        ' A changed SelectedIndex raises lbMergeSet_SelectedIndexChanged, which also sets
        ' currentToSet and rebuilds the symbol list.
        lbMergeSet.SelectedIndex = val
        lbMergeSet.TopIndex = val
        Return (val)
    End Function

    Private Sub btnMergeFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMergeFile.Click
        Dim returnValue As System.Windows.Forms.DialogResult
        Dim mergeMsg As String = ""
        ' A fresh GPXdata is made on every click, so earlier merge data is dropped even when the
        ' dialog is cancelled.
        Me.mergeGPX = New GPXdata
        Dim OFD As New OpenFileDialog
        OFD.Filter = "GPX Files (*.gpx)|*.gpx"
        returnValue = OFD.ShowDialog()
        If returnValue = DialogResult.OK Then
            tbMergeFile.Text = OFD.FileName
            ' Both buttons are disabled so a newly loaded file must be checked again before it can
            ' be merged.
            btnCheckSet.Enabled = False
            btnMergeSet.Enabled = False
            Dim retval = Xdata.readGPX(mergeGPX, tbMergeFile.Text, mergeMsg)
            ' WARN only informs and the load goes on. Any other status besides OK stops here.
            If retval = CGPX8.Status.WARN Then
                MsgBox(mergeMsg, MsgBoxStyle.Information)
            ElseIf Not retval = CGPX8.Status.OK Then
                MsgBox(mergeMsg, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            'copy gpx data into temporary data structure
            If mergeGPX.wptColl.Count < 1 Then
                MsgBox("Nothing to merge")
                Exit Sub
            End If

            ' The index from getVendorIndex becomes the set the merge file's symbols are read
            ' from.
            mergeGPX.currentToSet = getVendorIndex() 'set merge tp Set if exists
            Xdata.buildSymbolList(mergeGPX.XSymList, mergeGPX.currentToSet) 'load symbol list for selected (from) set
            tbMergeVendor.Text = mergeGPX.fromVendor
            tbMergePoints.Text = mergeGPX.wptColl.Count
            btnCheckSet.Enabled = True
            lbMergeSet.Enabled = True

        End If
    End Sub

    Private Sub btnMergeSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMergeSet.Click
        'Does dupe Wpt names check 
        Dim ln As Integer = 0
        Dim dupStr As String = ""
        Dim retAnswer As MsgBoxResult
        Dim replaceDup As Boolean = False

        ' The list is built with ln counting names on the current line: the first name has no
        ' comma, and after the sixth name (ln reaches 5) a line break is added and ln restarts at
        ' 0.
        For Each wpt In mergeGPX.wptColl 'check for dupe names
            If existingGPX.wptColl.Contains(CStr(wpt.name)) Then
                If ln Then
                    dupStr += ", " & wpt.name
                Else
                    dupStr += CStr(wpt.name)
                End If
                If ln > 4 Then 'format to group by 5 per line
                    dupStr += vbCrLf
                    ln = 0 'reset
                Else
                    ln += 1
                End If
            End If
        Next
        If dupStr.Length Then 'Duplicate names exist
            ' These are the saved settings, not the radio buttons, so a choice changed while the
            ' form is open takes effect only after it closes; Yes replaces duplicates, No keeps
            ' the existing ones while still merging new names, Cancel stops the merge.
            If My.Settings.WPTdupAsk Then
                retAnswer = MsgBox(dupStr + "Do you want to OverWrite?", MsgBoxStyle.YesNoCancel, "Duplicate Waypoint names found:")
                If retAnswer = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
                If retAnswer = MsgBoxResult.Yes Then
                    replaceDup = True
                End If
            ElseIf My.Settings.WPTdupReplace Then
                replaceDup = True
            End If
        End If
        mergeGPX.translated = 0 'set up counter to see if we translated
        ' Each symbol is located by row in the merge file's set, then renamed to the name of that
        ' row in the existing set; translated counts the symbols that FindSymbolName flags as
        ' translated.
        If existingGPX.fromSet <> mergeGPX.currentToSet Then 'doing translate, make sure user knows about it
            retAnswer = MsgBox("Merged waypoints will be translated to current 'From Set' !" + vbCrLf + "Have you verified input set and want to continue?", MsgBoxStyle.YesNo)
            If retAnswer = MsgBoxResult.No Then
                Exit Sub
            End If
            Dim NewSymIdx As Integer
            Dim symTranslated As Boolean
            For Each wpt In mergeGPX.wptColl
                NewSymIdx = Xdata.FindSymbolRow(wpt.sym, mergeGPX.currentToSet, CGPX8.SYMtype.WAYPOINT)
                wpt.Sym = Xdata.FindSymbolName(NewSymIdx, existingGPX.fromSet, symTranslated)
                If symTranslated Then
                    mergeGPX.translated += 1 'count no. times replaced differently
                End If
            Next
        End If
        ' A duplicate is skipped unless replaceDup is set, in which case the existing waypoint is
        ' removed by name and the merged one takes its place; the sort box chooses ordered
        ' insert_wpt over appending at the end.
        For Each wpt In mergeGPX.wptColl
            If existingGPX.wptColl.Contains(CStr(wpt.name)) Then
                'do dupe replace here..
                If replaceDup Then
                    existingGPX.wptColl.Remove(wpt.Name)
                    If cbSortMerge.Checked Then
                        existingGPX.insert_wpt(wpt, existingGPX.wptColl)
                    Else
                        existingGPX.wptColl.Add(wpt)
                    End If
                End If
            Else
                If cbSortMerge.Checked Then
                    existingGPX.insert_wpt(wpt, existingGPX.wptColl)
                Else
                    existingGPX.wptColl.Add(wpt)
                End If
            End If
        Next
        tbPoints.Text = existingGPX.wptColl.Count

        tbCaches.Text = existingGPX.caches
        ' Disabling both buttons means merging again needs another check first.
        btnCheckSet.Enabled = False
        btnMergeSet.Enabled = False
    End Sub

    Private Sub btnCheckSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckSet.Click
        Dim n As Integer = 0
        Dim S As String = ""
        ' checkSet returns how many symbols of the merge file are missing from the chosen set and
        ' lists them in S; the merge is enabled whether or not any are missing.
        n = Xdata.checkSet(mergeGPX, mergeGPX.currentToSet, S)
        If n Then
            MsgBox("The following " + CStr(n) + " symbols were not found in selected FROM set for this file." + vbCrLf + _
                   "Translation may not be correct!" + vbCrLf + S)
        Else
            MsgBox("Test - passed" + vbCrLf + "All symbols in this file are in selected from set")
        End If
        btnMergeSet.Enabled = True
    End Sub

    Private Sub lbMergeSet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbMergeSet.SelectedIndexChanged
        ' The list index is taken as the set number, which holds because set_Array is sized by
        ' LastSet.
        mergeGPX.currentToSet = Me.lbMergeSet.SelectedIndex
        Xdata.buildSymbolList(mergeGPX.XSymList, mergeGPX.currentToSet)
    End Sub

    Private Sub MergeWpt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        rbAsk.Checked = My.Settings.WPTdupAsk
        rbSkip.Checked = My.Settings.WPTdupSkip
        rbReplace.Checked = My.Settings.WPTdupReplace
    End Sub

    Private Sub MergeWpt_formClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FormClosed
        ' The radio button states are saved here and restored in MergeWpt_Load.
        My.Settings.WPTdupAsk = rbAsk.Checked
        My.Settings.WPTdupSkip = rbSkip.Checked
        My.Settings.WPTdupReplace = rbReplace.Checked
    End Sub
End Class
