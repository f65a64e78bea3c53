' Drives generation of a validation symbol set for one vendor set and writes it to a GPX or KML
' file. LoadGen must run before the form is used, because every handler calls through the gpxGen
' reference it stores. Load fills the text boxes from saved settings. Each box is re-checked when
' it loses focus and reverts to the saved value if invalid. Generate validates all inputs again,
' has CGPX8 build the set, then writes it through CKML for the "KML" vendor or through CGPX8
' otherwise.
Option Explicit On
Option Strict On
Imports System.Windows.Forms

Public Class ValidateSet

    ' CGPX8 class contains the mechanics for reading .gpx/.kml and outputing
    Private gpxGen As CGPX8
    Private kmlGen As CKML


    ''' <summary>
    ''' Keeps the two generator objects for later handlers and lists every vendor set name.
    ''' VendorSet must hold at least one entry, since setting SelectedIndex to 0 on an empty ListBox
    ''' throws.
    ''' </summary>
    Friend Sub LoadGen(ByRef data As CGPX8, ByRef cdata As CKML)
        Dim aVendorSet As String

        gpxGen = data
        kmlGen = cdata

        lbValSet.Items.Clear()

        For Each aVendorSet In gpxGen.VendorSet
            lbValSet.Items.Add(aVendorSet)
        Next

        lbValSet.SelectedIndex = 0

    End Sub

    Private Sub ValidateSet_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    Private Sub ValidateSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Latitude and longitude show five decimals, e.g. 45.5 becomes "45.50000"; the offsets
        ' below show six.
        tbLat.Text = My.Settings.GEN_Latitude.ToString("#0.00000")
        tbLon.Text = My.Settings.GEN_Longitude.ToString("##0.00000")
        tbCol.Text = My.Settings.GEN_Col_Offset.ToString("0.000000")
        tbRow.Text = My.Settings.GEN_Row_Offset.ToString("0.000000")
    End Sub

    Private Sub btnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerate.Click
        Dim errMsg = ""
        ' Counts failed fields, from 0 up to 5, and only its being non-zero matters later.
        Dim errcode As Integer = 0
        Dim generateLat As Double
        Dim generateLon As Double
        Dim generateCol_offset As Double
        Dim generateRow_offset As Double
        Dim generateColumns As Integer
        Dim gpxInfo As GPXdata
        Dim result As Windows.Forms.DialogResult
        Dim saveDialog As New Windows.Forms.SaveFileDialog
        Dim retErr As CGPX8.Status


        ' validate parameter inputs

        If (gpxGen.validateLat(tbLat.Text, generateLat) = True) Then
            ' A valid value is saved to settings at once, so it persists even if the user then
            ' declines or cancels the save dialog.
            My.Settings.GEN_Latitude = generateLat
        Else
            errcode = errcode + 1
        End If

        If (gpxGen.validateLon(tbLon.Text, generateLon) = True) Then
            My.Settings.GEN_Longitude = generateLon
        Else
            errcode = errcode + 1
        End If

        If (gpxGen.validateOffset(tbCol.Text, generateCol_offset) = True) Then
            My.Settings.GEN_Col_Offset = generateCol_offset
        Else
            errcode = errcode + 1
        End If

        If (gpxGen.validateOffset(tbRow.Text, generateRow_offset) = True) Then
            My.Settings.GEN_Row_Offset = generateRow_offset
        Else
            errcode = errcode + 1
        End If

        ' A bad column count leaves the default of 10 columns and counts as an error.
        If (gpxGen.validateColumns(mtbColumns.Text, generateColumns) = False) Then
            errcode = errcode + 1
        End If

        ' Answering Yes goes on with whatever values the validators left in the local variables
        ' for the failed fields.
        If (errcode <> 0) Then
            If (MsgBox("Do You want to continue?", MsgBoxStyle.YesNo, "Parameter Errors") = MsgBoxResult.No) Then
                Exit Sub
            End If
        End If

        ' Build GPXdata now
        gpxInfo = New GPXdata
        ' Source and target are the same set and vendor, so the set is generated for the format of
        ' its own vendor.
        gpxInfo.fromSet = lbValSet.SelectedIndex
        gpxInfo.toSet = gpxInfo.fromSet
        gpxInfo.fromVendor = gpxGen.getVendor(gpxInfo.toSet)
        gpxInfo.toVendor = gpxInfo.fromVendor
        gpxInfo.toSetName = CStr(lbValSet.SelectedItem)

        If (gpxInfo.toVendor = "KML") Then
            saveDialog.Filter = "KML Files (*.kml)|*.kml"
            saveDialog.Title = "Select KML file to create"
        Else
            saveDialog.Filter = "GPX Files (*.gpx)|*.gpx"
            saveDialog.Title = "Select GPX file to create"
            ' DeLorme output opens in the folder held in the DeLormeDocs setting; other GPX
            ' vendors use the dialog's default folder.
            If (gpxInfo.toVendor = "DeLorme") Then
                saveDialog.InitialDirectory = My.Settings.DeLormeDocs
            End If
        End If

        result = saveDialog.ShowDialog()
        If (result = DialogResult.OK) Then

            ' WARN only shows the collected messages and still writes the file; ERR stops before
            ' anything is written.
            retErr = gpxGen.generateSymbolSet(gpxInfo, generateLon, generateLat, generateRow_offset, generateCol_offset, generateColumns, errMsg)
            If (retErr = CGPX8.Status.WARN) Then
                MsgBox("Warnings Generating Symbol set" & vbCrLf & errMsg, MsgBoxStyle.Exclamation, "Validate Set")
            ElseIf (retErr = CGPX8.Status.ERR) Then
                MsgBox("Error Generating Symbol set" & vbCrLf & errMsg, MsgBoxStyle.Exclamation, "Validate Set")
                Exit Sub
            End If
            ' If OK then now writeout the GPX file
            If (gpxInfo.toVendor = "KML") Then
                ' The comment dialog is shown only for KML, and its text becomes part of the KML
                ' output; Cancel leaves the generated set unwritten.
                result = CmtDialog.ShowDialog()
                If (result = Windows.Forms.DialogResult.Cancel) Then
                    Exit Sub
                End If
                ' The KML writer returns the same CGPX8.Status values, so both branches share one
                ' result check.
                retErr = kmlGen.writeKML(gpxGen, gpxInfo, saveDialog.FileName, "", CmtDialog.rtbComment.Text, errMsg)
            Else
                retErr = gpxGen.writeGPX(gpxInfo, saveDialog.FileName, errMsg)
            End If
            ' Any status other than OK or WARN is reported as an error.
            If (retErr = CGPX8.Status.OK) Then
                MsgBox("Generation Successful", MsgBoxStyle.Information, "Validate Set")
            ElseIf (retErr = CGPX8.Status.WARN) Then
                MsgBox("Warning Generating Output file" & vbCrLf & errMsg, MsgBoxStyle.Exclamation, "Validate Set")
            Else
                MsgBox("Error Generating Output file" & vbCrLf & errMsg, MsgBoxStyle.Exclamation, "Validate Set")
            End If

        End If

    End Sub

    ''' <summary>
    ''' The focus handlers only check the text and never save it; saving happens in Generate. On
    ''' failure the box reverts to the last saved setting.
    ''' </summary>
    Private Sub tbLat_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLat.LostFocus
        Dim floatLat As Double

        If (gpxGen.validateLat(tbLat.Text, floatLat)) = False Then
            MsgBox("Latitude must be between 90.0 and -90.0", MsgBoxStyle.Exclamation, "Invalid Latitude entered")
            tbLat.Text = My.Settings.GEN_Latitude.ToString("#0.00000")
        End If
    End Sub

    Private Sub tbLon_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLon.LostFocus
        Dim floatLon As Double

        If (gpxGen.validateLon(tbLon.Text, floatLon)) = False Then
            MsgBox("Longitude must be between 180 and -180", MsgBoxStyle.Exclamation, "Invalid Longitude entered")
            tbLon.Text = My.Settings.GEN_Longitude.ToString("##0.00000")
        End If

    End Sub

    Private Sub tbRow_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRow.LostFocus
        Dim floatRow As Double

        If (gpxGen.validateOffset(tbRow.Text, floatRow)) = False Then
            MsgBox("Row spacing must be non-zero and between 1.0 and -1.0", MsgBoxStyle.Exclamation, "Invalid Row Spacing entered")
            tbRow.Text = My.Settings.GEN_Row_Offset.ToString("0.000000")
        End If

    End Sub
    Private Sub tbCol_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCol.LostFocus
        Dim floatCol As Double

        If (gpxGen.validateOffset(tbCol.Text, floatCol)) = False Then
            MsgBox("Column spacing must non-zero and between 1.0 and -1.0", MsgBoxStyle.Exclamation, "Invalid Column Spacing entered")
            tbCol.Text = My.Settings.GEN_Col_Offset.ToString("0.000000")
        End If

    End Sub

End Class
