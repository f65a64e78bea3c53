''' <summary>
''' Drives translation of the waypoint symbols in a GPX file. On load it reads the symbol
''' translation file through the cgpx8 helper. The user then opens a GPX file, picks an input (From)
''' set and an output (To) set, applies the translation and saves the result as GPX or, through
''' ckml, as KML. Every handler shares the myGPX object and the cgpx8 and ckml helpers, and the
''' waypoint list view is rebuilt from myGPX.wptColl after each change. Buttons and menu items are
''' enabled step by step as each stage completes. Child forms report back through formRtn, which
''' leaves formReturn for the caller to read once ShowDialog returns.
''' </summary>
Public Class frmXl8
    Private dsTrans As New DataSet("Trans")
    Private Vendor As String
    Dim cgpx8 As New CGPX8
    Dim ckml As New CKML
    Public myGPX As GPXdata
    ''' <summary>
    ''' Position in cgpx8.VendorSet of the first set whose name contains the input file's vendor;
    ''' adding it to a From list index gives the absolute set number.
    ''' </summary>
    Private FromOffset As Integer
    Private formReturn As String
    Private formLog As String
    Private DataEdited As Boolean = False
    ''' <summary>
    ''' Fills the From list with only the sets matching the file's vendor, or with every set when
    ''' the vendor is "Unknown", and fills the To list with every set in VendorSet order.
    ''' </summary>
    Private Sub buildSetLists()
        Dim str As String
        Dim setIndex As Integer
        FromOffset = -1 'initialize to uninitia
        lbFromSet.Items.clear()
        lbToSet.Items.clear()
        ' setIndex starts at the Integer default of 0 and counts every set, matched or not.
        ' Example: sets [A, B-Garmin, C-Garmin, D] with vendor Garmin give FromOffset 1 and a From
        ' list of B and C.
        For Each str In cgpx8.VendorSet
            If (str.Contains(myGPX.fromVendor) Or myGPX.fromVendor.Equals("Unknown")) Then
                ' Only the first match sets the offset, so later From entries map back correctly
                ' only while the matching sets sit next to each other in VendorSet.
                If FromOffset < 0 Then FromOffset = setIndex
                lbFromSet.Items.Add(str)
            End If
            lbToSet.Items.Add(str)
            setIndex += 1
        Next
        ' When the saved To set index is greater than cgpx8.LastSet, the selection falls back to
        ' index 1.
        If (My.Settings.ToSet > cgpx8.LastSet) Then My.Settings.ToSet = 1 'The left is "sacred" match to code in CGPXl8r.readXlateFile
        ' Setting SelectedIndex raises the SelectedIndexChanged handlers, which read FromOffset
        ' and fill myGPX. The loop above must therefore run first.
        ' With no set for the vendor the In Set list stays empty and nothing is selected.
        If lbFromSet.Items.Count > 0 Then lbFromSet.SelectedIndex = 0
        lbToSet.SelectedIndex = My.Settings.ToSet
        Dim ttip As New ToolTip
        Dim ttip2 As New ToolTip
        ttip.SetToolTip(lbFromSet, "Use arrows to see choices, click on entry to select it.")
        ttip2.SetToolTip(lbToSet, "Use arrows to see choices, click on entry to select it.")
    End Sub

    ''' <summary>
    ''' Reads the translation file before any GPX file can be opened, then disables every action
    ''' that needs loaded data until btnInFile_Click succeeds.
    ''' </summary>
    Private Sub frmXl8_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim reason As String = ""
        Dim retSt As CGPX8.Status
        ' The next statement provides a cross version default file name that doesn't use username
        ' and avoids Vista/windows 7 program files write protection
        My.Settings.DefaultFile = Application.UserAppDataPath & "\Default.txt"
        If My.Settings.DefaultFile.Length < 10 Then
            My.Settings.DefaultFile = Application.UserAppDataPath & "\Default.txt"
            cgpx8.FileName = My.Settings.DefaultFile
        End If
        tbXfile.Text = cgpx8.FileName
        retSt = cgpx8.ReadXlateFile(tbXfile.Text, reason)
        ' ERR shows an information box and any other non-OK status shows a warning box, but
        ' loading continues in both cases.
        If (retSt = CGPX8.Status.ERR) Then
            MsgBox("Error reading translation file" & vbCrLf & reason, MsgBoxStyle.Information)
        ElseIf (retSt <> CGPX8.Status.OK) Then
            MsgBox("Warnings found in translation file" & vbCrLf & reason, MsgBoxStyle.Exclamation)
        End If
        ValidateSet.LoadGen(cgpx8, ckml)
        cgpx8.load_Low()
        btnSave.Enabled = False
        EditPrefsToolStripMenuItem.Enabled = False
        EditWaypointStripMenuItem.Enabled = False
        FindWaypointStripMenuItem.Enabled = False
        SaveAsToolStripMenuItem.Enabled = False
        MergeToolStripMenuItem.Enabled = False
        DeLormeWptRteTrkToolStripMenuItem.Enabled = False
        tssl2.Text = "Select Input File"
        ' Runs on every start, so the two KML settings are forced back to True whatever was saved
        ' last time.
        loadDefaults()
    End Sub

    Sub loadDefaults()
        My.Settings.KML_Color_Auto = True
        My.Settings.KML_CSS_Trk = True
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Application.Exit()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        abGPSxl8r.Show()
    End Sub

    Private Sub lbFromSet_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbFromSet.SelectedIndexChanged
        ' Converts the position in the filtered From list to an absolute set number. Example:
        ' offset 1 and selected index 1 give set 2.
        myGPX.fromSet = lbFromSet.SelectedIndex + FromOffset
        ' The To list holds every set in VendorSet order, so the absolute set number indexes it
        ' directly to get the From set's name.
        myGPX.fromSetName = lbToSet.Items.Item(myGPX.fromSet)
    End Sub

    Private Sub lbToSet_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbToSet.SelectedIndexChanged
        myGPX.toSet = lbToSet.SelectedIndex
        myGPX.toSetName = lbToSet.Items.Item(myGPX.toSet)
    End Sub

    ''' <summary>
    ''' Translates every waypoint from the selected From set to the selected To set, then rebuilds
    ''' the list with the translated symbol column and keeps the row that was selected.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Dim reason As String = ""
        Dim selectedRow As Integer
        selectedRow = -1
        ' The index is captured now because buildLV clears and refills the list, which drops the
        ' selection.
        If (lvWpts.SelectedIndices.Count <> 0) Then selectedRow = lvWpts.SelectedIndices(0)
        tssl2.Text = "Translating ..."
        myGPX.translated = 0
        ' currentToSet caches the last target, so the symbol list and the waypoint editor's symbol
        ' list are rebuilt only when the To set changes.
        If myGPX.currentToSet <> myGPX.toSet Then
            cgpx8.buildSymbolList(myGPX.XSymList, myGPX.toSet)
            WptEdit.LoadWptSymClear()
            myGPX.currentToSet = myGPX.toSet
            myGPX.toVendor = cgpx8.getVendor(myGPX.toSet)
            tbToVendor.Text = cgpx8.getVendor(myGPX.toSet)
        End If
        tbTrans.Text = myGPX.translated
        tstbNote.Text = "from: " & myGPX.fromSetName & "(" & myGPX.fromSet & ") to " & myGPX.toSetName & "(" & myGPX.toSet & ")"
        ' transGPX fills myGPX.translated, which is shown again after the list is rebuilt.
        If (cgpx8.transGPX(myGPX, myGPX.fromSet, myGPX.toSet, reason) <> CGPX8.Status.OK) Then
            MsgBox("Translation Notes:" & vbCrLf & reason)
        End If
        buildLV(False)
        ' The saved row index stays valid because buildLV adds one row per waypoint in the same
        ' collection order.
        If (selectedRow >= 0) Then
            lvWpts.Items(selectedRow).Selected = True
            lvWpts.EnsureVisible(selectedRow)
            lvWpts.Focus()
        End If
        tbTrans.Text = myGPX.translated
        ' Save becomes available only here, after a translation has been applied.
        btnSave.Enabled = True
        SaveAsToolStripMenuItem.Enabled = True
        EditWaypointStripMenuItem.Enabled = True
        tssl2.Text = "File not saved"
    End Sub

    ''' <summary>
    ''' Opens a GPX file, resets the counts and controls, reads the file into a fresh GPXdata, then
    ''' fills the set lists and the waypoint view.
    ''' </summary>
    Private Sub btnInFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInFile.Click, OpenToolStripMenuItem.Click
        Dim reason As String = ""
        Dim retSt As CGPX8.Status
        Dim ret As DialogResult
        Dim fileDlg As New OpenFileDialog
        fileDlg.Filter = "GPX Files (*.gpx)|*.gpx"
        ret = fileDlg.ShowDialog
        If (ret = DialogResult.OK) Then
            ' The loaded data is replaced only once a file is chosen, so Cancel keeps it.
            myGPX = New GPXdata
            tssl2.Text = "Reading " & FileIO.FileSystem.GetName(fileDlg.FileName) & " ..."
            tbINfile.Text = fileDlg.FileName
            lvWpts.Items.Clear()
            ' Actions are disabled before the read, so a failed read leaves them off until another
            ' file loads.
            SaveAsToolStripMenuItem.Enabled = False
            btnTestInSet.Enabled = False
            btnApply.Enabled = False
            btnSave.Enabled = False
            EditWaypointStripMenuItem.Enabled = False
            FindWaypointStripMenuItem.Enabled = False
            MergeToolStripMenuItem.Enabled = False
            DeLormeWptRteTrkToolStripMenuItem.Enabled = False
            EditPrefsToolStripMenuItem.Enabled = True
            tbFromVendor.Text = ""
            tbCaches.Text = ""
            tbWpts.Text = ""
            tbRoutes.Text = ""
            tbTracks.Text = ""
            tbTrans.Text = ""
            retSt = cgpx8.readGPX(myGPX, tbINfile.Text, reason)
            ' WARN only shows a message and loading goes on; any other non-OK status stops here
            ' with empty counts and the list left blank.
            If (retSt = CGPX8.Status.WARN) Then
                MsgBox(reason, MsgBoxStyle.Information)
            ElseIf (retSt <> CGPX8.Status.OK) Then
                MsgBox(reason, MsgBoxStyle.Exclamation)
                tssl2.Text = "No Input Data!"
                Exit Sub
            End If
            tbFromVendor.Text = myGPX.fromVendor
            tbWpts.Text = myGPX.wptColl.count
            tbTrans.Text = ""
            tbCaches.Text = myGPX.caches
            tbRoutes.Text = myGPX.rteColl.count
            tbTracks.Text = myGPX.trkColl.count
            ' buildSetLists needs myGPX.fromVendor, which readGPX has just set.
            buildSetLists()
            btnTestInSet.Enabled = True
            FindWaypointStripMenuItem.Enabled = True
            MergeToolStripMenuItem.Enabled = True
            DeLormeWptRteTrkToolStripMenuItem.Enabled = True
            ' True leaves the translated symbol column blank because no translation has been
            ' applied yet.
            buildLV(True)
            Prefs.LoadColors(cgpx8)
            ' Apply and the set lists are enabled only when the file holds at least one waypoint.
            If (myGPX.wptColl.count <> 0) Then
                tssl2.Text = "Translation not applied"
                btnApply.Enabled = True
                lbToSet.Enabled = True
                lbFromSet.Enabled = True
            Else
                tssl2.Text = "No Waypoints in file to translate"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the list with one row per waypoint in four columns: name, original symbol,
    ''' translated symbol (blank when initial is True) and comment.
    ''' </summary>
    Private Sub buildLV(ByVal initial As Boolean)
        ' Declared as Object, so the property reads below are late bound and resolved at run time.
        Dim wpt As Object
        Dim row As Integer = 0
        lvWpts.Items.clear()
        For Each wpt In myGPX.wptColl
            lvWpts.Items.Add(wpt.name)
            lvWpts.Items(row).SubItems.Add(wpt.Sym)
            If Not initial Then
                lvWpts.Items(row).SubItems.Add(wpt.XSym)
            Else
                lvWpts.Items(row).SubItems.Add("")
            End If
            lvWpts.Items(row).SubItems.Add(wpt.Cmt)
            ' row tracks the index of the item just added, so each set of sub-items is attached to
            ' its own waypoint's row.
            row += 1
        Next
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click, btnSave.Click
        Dim returnMsg As String = ""
        Dim ret As DialogResult
        Dim fileDlg As New SaveFileDialog
        Dim cmt As String = ""
        Dim key As String = ""
        Dim rtnSt As CGPX8.Status
        ' The target vendor chosen in btnApply_Click picks both the file type and the writer.
        If (myGPX.toVendor = "KML") Then
            fileDlg.Filter = "KML Files (*.kml)|*.kml"
            fileDlg.Title = "Select KML file to create"
        Else
            fileDlg.Filter = "GPX Files (*.gpx)|*.gpx"
            fileDlg.Title = "Select GPX file to create"
            If (myGPX.toVendor = "DeLorme") Then fileDlg.InitialDirectory = My.Settings.DeLormeDocs
        End If
        ret = fileDlg.ShowDialog
        If (ret = DialogResult.OK) Then
            If (myGPX.toVendor = "KML") Then
                'gather comments and doc key
                ret = CmtDialog.ShowDialog
                ' Cancelling the comment dialog abandons the save, but cancelling the key dialog
                ' only saves with an empty key.
                If (ret = Windows.Forms.DialogResult.Cancel) Then Exit Sub
                cmt = CmtDialog.rtbComment.Text.Trim
                ret = KeyDialog.ShowDialog
                key = KeyDialog.rtbKey.Text.Trim
                If (ret <> DialogResult.OK) Then key = ""
                rtnSt = ckml.writeKML(cgpx8, myGPX, fileDlg.FileName, key, cmt, returnMsg)
            Else
                rtnSt = cgpx8.writeGPX(myGPX, fileDlg.FileName, returnMsg)
            End If
            ' A failed write keeps Save enabled and the status unchanged.
            If (rtnSt <> CGPX8.Status.OK) Then
                MsgBox(returnMsg)
                Exit Sub
            End If
            tssl2.Text = "File saved"
            ' Disabling Save also stops lvWpts_SelectedIndexChanged from turning waypoint editing
            ' back on.
            btnSave.Enabled = False
        End If
    End Sub

    Private Sub lvWpts_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvWpts.SelectedIndexChanged
        If ((lvWpts.SelectedIndices.Count And btnSave.Enabled)) Then EditWaypointStripMenuItem.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens the editor for the selected waypoint and refreshes the view according to the status
    ''' the editor sent through formRtn.
    ''' </summary>
    Public Sub EditWaypointStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditWaypointStripMenuItem.Click
        If lvWpts.SelectedIndices.Count = 0 Then Exit Sub
        Dim row As Integer = lvWpts.SelectedIndices(0)
        ' The row text is used as the key into wptColl, so waypoint names act as the collection
        ' keys.
        Dim wpt As WPT = DirectCast(myGPX.wptColl(lvWpts.Items(row).Text), WPT)
        Dim ret As DialogResult
        WptEdit.LoadWpt(wpt, myGPX)
        ret = WptEdit.ShowDialog(Me) 'Leaves formReturn with new status of what happened on Wpt Edit window
        Select Case formReturn
            Case "NEW_WPT"
                ' A renamed waypoint can change its place in the sequence, so the whole list is
                ' rebuilt instead of the single row; passing True blanks the translated column.
                buildLV(True)
                MsgBox("Waypoint name changed, inserted in sequence")
                EditWaypointStripMenuItem.Enabled = False
            Case "FORM_MODIFIED"
                ' Only this row is refreshed, by rebuilding its sub-items from the edited
                ' waypoint.
                lvWpts.Items(row).SubItems.Clear()
                lvWpts.Items(row).Text = wpt.Name
                lvWpts.Items(row).SubItems.Add(wpt.Sym)
                lvWpts.Items(row).SubItems.Add(wpt.XSym)
                lvWpts.Items(row).SubItems.Add(wpt.Cmt)
                DataEdited = True
            Case "MODIFIED"
                DataEdited = True
        End Select
    End Sub

    ''' <summary>
    ''' Child forms call this before they close. WARN and ERROR are shown at once, and every status
    ''' and log is stored for the caller to read after ShowDialog returns.
    ''' </summary>
    Friend Sub formRtn(ByVal status As String, ByVal log As String)
        Select Case status
            Case "WARN"
                MsgBox("Warnings from form:" & vbCrLf & log, MsgBoxStyle.Critical)
            Case "ERROR"
                MsgBox("Errors on form:" & vbCrLf & log, MsgBoxStyle.Exclamation)
        End Select
        formLog = log
        formReturn = status
    End Sub

    Private Sub ZalnevioOrgToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZalnevioOrgToolStripMenuItem.Click
        System.Diagnostics.Process.Start("IExplore", "http:\\ZalneVio.example")
    End Sub

    ''' <summary>
    ''' Opens the waypoint merge form and refreshes the counts and the list only when the waypoint
    ''' count has changed.
    ''' </summary>
    Private Sub WptMergeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WaypointToolStripMenuItem.Click
        Dim wptCnt As Integer
        Dim ret As DialogResult
        wptCnt = myGPX.wptColl.Count
        ' The From set is taken from the current selection before merging, and the From list is
        ' then locked so it cannot change after the merge.
        myGPX.fromSet = lbFromSet.SelectedIndex + FromOffset
        lbFromSet.Enabled = False
        MergeWpt.LoadMergeInfo(myGPX, cgpx8)
        ret = MergeWpt.ShowDialog(Me)
        If (wptCnt <> myGPX.wptColl.Count) Then
            DataEdited = True
            tbWpts.Text = myGPX.wptColl.Count
            tbTrans.Text = myGPX.translated
            tbCaches.Text = myGPX.caches
            buildLV(True)
        End If
    End Sub

    ''' <summary>
    ''' checkSet returns how many of the file's symbols are missing from the From set and fills
    ''' retStr with them; zero means all were found.
    ''' </summary>
    Private Sub btnTestInSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestInSet.Click
        Dim ret As Integer
        Dim retStr As String = ""
        ret = cgpx8.checkSet(myGPX, myGPX.fromSet, retStr)
        If (ret <> 0) Then
            MsgBox("The following " & ret & " symbols were not found in selected FROM set for this file." & vbCrLf & "Translation may not be correct!" & vbCrLf & retStr)
        Else
            MsgBox("Test - passed" & vbCrLf & "All symbols in this file are in selected from set")
        End If
    End Sub

    ''' <summary>
    ''' Searches the waypoint names when Enter or Tab is pressed and selects the first match.
    ''' </summary>
    Private Sub tstbFind_keyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tstbFind.KeyUp
        'my take off on the Extender section of GridView
        Dim index As Integer
        Dim tmpwork As String
        Dim wildIndex As Integer
        If (e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab) Then
            If (tstbFind.Text.Length = 0) Then Exit Sub
            ' Only the first "%" is removed, and the rest is matched as a case-sensitive
            ' substring. Example: "CA%" finds "OCALA", and "C%A" searches for "CA".
            wildIndex = tstbFind.Text.IndexOf("%")
            If (wildIndex >= 0) Then
                tmpwork = tstbFind.Text.Remove(wildIndex, 1)
                For index = 0 To lvWpts.Items.Count - 1
                    If lvWpts.Items(index).Text.Contains(tmpwork) Then
                        lvWpts.Focus()
                        lvWpts.Items(index).Selected = True
                        lvWpts.EnsureVisible(index)
                        Exit Sub
                    End If
                Next
                MsgBox("Waypoint containing(" & tmpwork & ") not found")
            Else
                ' Without "%" the name must match exactly, case included.
                For index = 0 To lvWpts.Items.Count - 1
                    If tstbFind.Text.Equals(lvWpts.Items(index).Text) Then
                        lvWpts.Items(index).Selected = True
                        lvWpts.Focus()
                        lvWpts.EnsureVisible(index)
                        Exit Sub
                    End If
                Next
                MsgBox("Waypoint(" & tstbFind.Text & ") not found")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the route and track merge form, which reports through formRtn. The counts are
    ''' refreshed only when it returns MODIFIED.
    ''' </summary>
    Private Sub DeLormeWptRteTrkToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeLormeWptRteTrkToolStripMenuItem.Click
        Dim WRTcnt As Integer = 0
        Dim ret As DialogResult
        WRTcnt = myGPX.rteColl.Count
        myGPX.fromSet = lbFromSet.SelectedIndex + FromOffset
        lbFromSet.Enabled = False
        MergeWRT.loadWRT(myGPX, cgpx8, tbINfile.Text)
        ret = MergeWRT.ShowDialog
        If (formReturn = "MODIFIED") Then
            DataEdited = True
            tbRoutes.Text = myGPX.rteColl.Count
            tbTracks.Text = myGPX.trkColl.Count
        End If
    End Sub

    Private Sub EditPrefsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditPrefsToolStripMenuItem.Click
        ' Colours are loaded before the preferences form is shown without blocking, so it opens
        ' with the helper's current values.
        Prefs.LoadColors(cgpx8)
        Prefs.Show()
    End Sub

    Private Sub GenerateValidationFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerateValidationFileToolStripMenuItem.Click
        Dim ret As DialogResult
        ret = ValidateSet.ShowDialog(Me)
    End Sub

    Private Sub PDFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDFToolStripMenuItem.Click
        System.Diagnostics.Process.Start("IExplore", "http:\\ZalneVio.example/files/GPSxl8r/GPSxl8r.pdf")
    End Sub
End Class
