<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MergeWRT
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbFromVendor = New System.Windows.Forms.TextBox
        Me.tbFromSet = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbWaypoints = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.tbRoutes = New System.Windows.Forms.TextBox
        Me.tbTracks = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.tbWptFile = New System.Windows.Forms.TextBox
        Me.btnRteFile = New System.Windows.Forms.Button
        Me.btnTrack = New System.Windows.Forms.Button
        Me.tbRouteFile = New System.Windows.Forms.TextBox
        Me.tbTrackFile = New System.Windows.Forms.TextBox
        Me.lbRtePending = New System.Windows.Forms.Label
        Me.lbTrkPending = New System.Windows.Forms.Label
        Me.btnMerge = New System.Windows.Forms.Button
        Me.tbRtePending = New System.Windows.Forms.TextBox
        Me.tbTrkPending = New System.Windows.Forms.TextBox
        Me.cbRte2Trk = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "From Vendor:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(30, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "From Set:"
        '
        'tbFromVendor
        '
        Me.tbFromVendor.Enabled = False
        Me.tbFromVendor.Location = New System.Drawing.Point(95, 21)
        Me.tbFromVendor.Name = "tbFromVendor"
        Me.tbFromVendor.Size = New System.Drawing.Size(93, 20)
        Me.tbFromVendor.TabIndex = 2
        '
        'tbFromSet
        '
        Me.tbFromSet.Enabled = False
        Me.tbFromSet.Location = New System.Drawing.Point(95, 53)
        Me.tbFromSet.Name = "tbFromSet"
        Me.tbFromSet.Size = New System.Drawing.Size(93, 20)
        Me.tbFromSet.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(234, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Waypoints:"
        '
        'tbWaypoints
        '
        Me.tbWaypoints.Enabled = False
        Me.tbWaypoints.Location = New System.Drawing.Point(300, 21)
        Me.tbWaypoints.Name = "tbWaypoints"
        Me.tbWaypoints.Size = New System.Drawing.Size(71, 20)
        Me.tbWaypoints.TabIndex = 5
        Me.tbWaypoints.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(433, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Routes:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(541, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Tracks:"
        '
        'tbRoutes
        '
        Me.tbRoutes.Enabled = False
        Me.tbRoutes.Location = New System.Drawing.Point(483, 21)
        Me.tbRoutes.Name = "tbRoutes"
        Me.tbRoutes.Size = New System.Drawing.Size(23, 20)
        Me.tbRoutes.TabIndex = 8
        Me.tbRoutes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTracks
        '
        Me.tbTracks.Enabled = False
        Me.tbTracks.Location = New System.Drawing.Point(590, 21)
        Me.tbTracks.Name = "tbTracks"
        Me.tbTracks.Size = New System.Drawing.Size(23, 20)
        Me.tbTracks.TabIndex = 9
        Me.tbTracks.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Waypoint File:"
        '
        'tbWptFile
        '
        Me.tbWptFile.Enabled = False
        Me.tbWptFile.Location = New System.Drawing.Point(95, 89)
        Me.tbWptFile.Name = "tbWptFile"
        Me.tbWptFile.Size = New System.Drawing.Size(518, 20)
        Me.tbWptFile.TabIndex = 11
        '
        'btnRteFile
        '
        Me.btnRteFile.Location = New System.Drawing.Point(11, 134)
        Me.btnRteFile.Name = "btnRteFile"
        Me.btnRteFile.Size = New System.Drawing.Size(75, 23)
        Me.btnRteFile.TabIndex = 12
        Me.btnRteFile.Text = "Route File"
        Me.btnRteFile.UseVisualStyleBackColor = True
        '
        'btnTrack
        '
        Me.btnTrack.Location = New System.Drawing.Point(11, 177)
        Me.btnTrack.Name = "btnTrack"
        Me.btnTrack.Size = New System.Drawing.Size(75, 23)
        Me.btnTrack.TabIndex = 13
        Me.btnTrack.Text = "Track File"
        Me.btnTrack.UseVisualStyleBackColor = True
        '
        'tbRouteFile
        '
        Me.tbRouteFile.Enabled = False
        Me.tbRouteFile.Location = New System.Drawing.Point(95, 136)
        Me.tbRouteFile.Name = "tbRouteFile"
        Me.tbRouteFile.Size = New System.Drawing.Size(518, 20)
        Me.tbRouteFile.TabIndex = 14
        '
        'tbTrackFile
        '
        Me.tbTrackFile.Enabled = False
        Me.tbTrackFile.Location = New System.Drawing.Point(95, 179)
        Me.tbTrackFile.Name = "tbTrackFile"
        Me.tbTrackFile.Size = New System.Drawing.Size(518, 20)
        Me.tbTrackFile.TabIndex = 15
        '
        'lbRtePending
        '
        Me.lbRtePending.AutoSize = True
        Me.lbRtePending.Location = New System.Drawing.Point(428, 56)
        Me.lbRtePending.Name = "lbRtePending"
        Me.lbRtePending.Size = New System.Drawing.Size(49, 13)
        Me.lbRtePending.TabIndex = 16
        Me.lbRtePending.Text = "Pending:"
        '
        'lbTrkPending
        '
        Me.lbTrkPending.AutoSize = True
        Me.lbTrkPending.Location = New System.Drawing.Point(535, 56)
        Me.lbTrkPending.Name = "lbTrkPending"
        Me.lbTrkPending.Size = New System.Drawing.Size(49, 13)
        Me.lbTrkPending.TabIndex = 17
        Me.lbTrkPending.Text = "Pending:"
        '
        'btnMerge
        '
        Me.btnMerge.Enabled = False
        Me.btnMerge.Location = New System.Drawing.Point(309, 219)
        Me.btnMerge.Name = "btnMerge"
        Me.btnMerge.Size = New System.Drawing.Size(304, 23)
        Me.btnMerge.TabIndex = 18
        Me.btnMerge.Text = "Merge Data"
        Me.btnMerge.UseVisualStyleBackColor = True
        '
        'tbRtePending
        '
        Me.tbRtePending.Enabled = False
        Me.tbRtePending.Location = New System.Drawing.Point(483, 53)
        Me.tbRtePending.Name = "tbRtePending"
        Me.tbRtePending.Size = New System.Drawing.Size(23, 20)
        Me.tbRtePending.TabIndex = 19
        Me.tbRtePending.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTrkPending
        '
        Me.tbTrkPending.Enabled = False
        Me.tbTrkPending.Location = New System.Drawing.Point(590, 53)
        Me.tbTrkPending.Name = "tbTrkPending"
        Me.tbTrkPending.Size = New System.Drawing.Size(23, 20)
        Me.tbTrkPending.TabIndex = 20
        Me.tbTrkPending.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbRte2Trk
        '
        Me.cbRte2Trk.AutoSize = True
        Me.cbRte2Trk.Location = New System.Drawing.Point(95, 223)
        Me.cbRte2Trk.Name = "cbRte2Trk"
        Me.cbRte2Trk.Size = New System.Drawing.Size(138, 17)
        Me.cbRte2Trk.TabIndex = 21
        Me.cbRte2Trk.Text = "Convert Route to Track"
        Me.cbRte2Trk.UseVisualStyleBackColor = True
        '
        'MergeWRT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(642, 266)
        Me.Controls.Add(Me.cbRte2Trk)
        Me.Controls.Add(Me.tbTrkPending)
        Me.Controls.Add(Me.tbRtePending)
        Me.Controls.Add(Me.btnMerge)
        Me.Controls.Add(Me.lbTrkPending)
        Me.Controls.Add(Me.lbRtePending)
        Me.Controls.Add(Me.tbTrackFile)
        Me.Controls.Add(Me.tbRouteFile)
        Me.Controls.Add(Me.btnTrack)
        Me.Controls.Add(Me.btnRteFile)
        Me.Controls.Add(Me.tbWptFile)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tbTracks)
        Me.Controls.Add(Me.tbRoutes)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tbWaypoints)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbFromSet)
        Me.Controls.Add(Me.tbFromVendor)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "MergeWRT"
        Me.Text = "DeLorme Merge Waypoints, Routes and Tracks"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbFromVendor As System.Windows.Forms.TextBox
    Friend WithEvents tbFromSet As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbWaypoints As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbRoutes As System.Windows.Forms.TextBox
    Friend WithEvents tbTracks As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbWptFile As System.Windows.Forms.TextBox
    Friend WithEvents btnRteFile As System.Windows.Forms.Button
    Friend WithEvents btnTrack As System.Windows.Forms.Button
    Friend WithEvents tbRouteFile As System.Windows.Forms.TextBox
    Friend WithEvents tbTrackFile As System.Windows.Forms.TextBox
    Friend WithEvents lbRtePending As System.Windows.Forms.Label
    Friend WithEvents lbTrkPending As System.Windows.Forms.Label
    Friend WithEvents btnMerge As System.Windows.Forms.Button
    Friend WithEvents tbRtePending As System.Windows.Forms.TextBox
    Friend WithEvents tbTrkPending As System.Windows.Forms.TextBox
    Friend WithEvents cbRte2Trk As System.Windows.Forms.CheckBox
End Class
