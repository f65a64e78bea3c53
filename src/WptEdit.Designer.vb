<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WptEdit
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
        Me.tbWpt = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbLat = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbLon = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.tbSym = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.tbEle = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.tbDepth = New System.Windows.Forms.TextBox
        Me.tbCmt = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.tbDesc = New System.Windows.Forms.TextBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.tbDispMode = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.tbModified = New System.Windows.Forms.TextBox
        Me.lbXSym = New System.Windows.Forms.ListBox
        Me.lblEleUnits = New System.Windows.Forms.Label
        Me.lblDepthUnits = New System.Windows.Forms.Label
        Me.lblCoord = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'tbWpt
        '
        Me.tbWpt.Location = New System.Drawing.Point(87, 11)
        Me.tbWpt.Name = "tbWpt"
        Me.tbWpt.Size = New System.Drawing.Size(224, 20)
        Me.tbWpt.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(29, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(335, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Lat"
        '
        'tbLat
        '
        Me.tbLat.Location = New System.Drawing.Point(363, 12)
        Me.tbLat.Name = "tbLat"
        Me.tbLat.Size = New System.Drawing.Size(151, 20)
        Me.tbLat.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(520, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Lon"
        '
        'tbLon
        '
        Me.tbLon.Location = New System.Drawing.Point(551, 12)
        Me.tbLon.Name = "tbLon"
        Me.tbLon.Size = New System.Drawing.Size(157, 20)
        Me.tbLon.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(29, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Symbol"
        '
        'tbSym
        '
        Me.tbSym.Enabled = False
        Me.tbSym.Location = New System.Drawing.Point(87, 41)
        Me.tbSym.Name = "tbSym"
        Me.tbSym.Size = New System.Drawing.Size(224, 20)
        Me.tbSym.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(397, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 26)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Translated" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  Symbol"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(29, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Elevation"
        '
        'tbEle
        '
        Me.tbEle.Location = New System.Drawing.Point(87, 74)
        Me.tbEle.Name = "tbEle"
        Me.tbEle.Size = New System.Drawing.Size(86, 20)
        Me.tbEle.TabIndex = 10
        Me.tbEle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(195, 74)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Depth"
        '
        'tbDepth
        '
        Me.tbDepth.Location = New System.Drawing.Point(237, 74)
        Me.tbDepth.Name = "tbDepth"
        Me.tbDepth.Size = New System.Drawing.Size(74, 20)
        Me.tbDepth.TabIndex = 12
        Me.tbDepth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbCmt
        '
        Me.tbCmt.Location = New System.Drawing.Point(32, 202)
        Me.tbCmt.Multiline = True
        Me.tbCmt.Name = "tbCmt"
        Me.tbCmt.Size = New System.Drawing.Size(305, 326)
        Me.tbCmt.TabIndex = 14
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(29, 182)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Comment"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(397, 182)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Description"
        '
        'tbDesc
        '
        Me.tbDesc.AcceptsReturn = True
        Me.tbDesc.Location = New System.Drawing.Point(400, 202)
        Me.tbDesc.Multiline = True
        Me.tbDesc.Name = "tbDesc"
        Me.tbDesc.Size = New System.Drawing.Size(308, 292)
        Me.tbDesc.TabIndex = 16
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(569, 505)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(139, 23)
        Me.btnSave.TabIndex = 18
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(400, 505)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(139, 23)
        Me.btnCancel.TabIndex = 19
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(32, 115)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 13)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Display Mode"
        '
        'tbDispMode
        '
        Me.tbDispMode.Location = New System.Drawing.Point(116, 112)
        Me.tbDispMode.Name = "tbDispMode"
        Me.tbDispMode.Size = New System.Drawing.Size(115, 20)
        Me.tbDispMode.TabIndex = 20
        Me.tbDispMode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(32, 150)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(73, 13)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Date Modified"
        '
        'tbModified
        '
        Me.tbModified.Enabled = False
        Me.tbModified.Location = New System.Drawing.Point(116, 147)
        Me.tbModified.Name = "tbModified"
        Me.tbModified.Size = New System.Drawing.Size(158, 20)
        Me.tbModified.TabIndex = 22
        '
        'lbXSym
        '
        Me.lbXSym.FormattingEnabled = True
        Me.lbXSym.Location = New System.Drawing.Point(471, 41)
        Me.lbXSym.Name = "lbXSym"
        Me.lbXSym.Size = New System.Drawing.Size(237, 134)
        Me.lbXSym.TabIndex = 24
        '
        'lblEleUnits
        '
        Me.lblEleUnits.AutoSize = True
        Me.lblEleUnits.Location = New System.Drawing.Point(32, 87)
        Me.lblEleUnits.Name = "lblEleUnits"
        Me.lblEleUnits.Size = New System.Drawing.Size(38, 13)
        Me.lblEleUnits.TabIndex = 25
        Me.lblEleUnits.Text = "meters"
        '
        'lblDepthUnits
        '
        Me.lblDepthUnits.AutoSize = True
        Me.lblDepthUnits.Location = New System.Drawing.Point(195, 87)
        Me.lblDepthUnits.Name = "lblDepthUnits"
        Me.lblDepthUnits.Size = New System.Drawing.Size(38, 13)
        Me.lblDepthUnits.TabIndex = 26
        Me.lblDepthUnits.Text = "meters"
        '
        'lblCoord
        '
        Me.lblCoord.AutoSize = True
        Me.lblCoord.Location = New System.Drawing.Point(335, 44)
        Me.lblCoord.Name = "lblCoord"
        Me.lblCoord.Size = New System.Drawing.Size(47, 13)
        Me.lblCoord.TabIndex = 27
        Me.lblCoord.Text = "Degrees"
        '
        'WptEdit
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(742, 540)
        Me.Controls.Add(Me.lblCoord)
        Me.Controls.Add(Me.lblDepthUnits)
        Me.Controls.Add(Me.lblEleUnits)
        Me.Controls.Add(Me.lbXSym)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.tbModified)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.tbDispMode)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.tbDesc)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.tbCmt)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.tbDepth)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tbEle)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tbSym)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbLon)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbLat)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbWpt)
        Me.Name = "WptEdit"
        Me.Text = "WptEdit"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbWpt As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbLat As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbLon As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbSym As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbEle As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tbDepth As System.Windows.Forms.TextBox
    Friend WithEvents tbCmt As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tbDesc As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tbDispMode As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tbModified As System.Windows.Forms.TextBox
    Friend WithEvents lbXSym As System.Windows.Forms.ListBox
    Friend WithEvents lblEleUnits As System.Windows.Forms.Label
    Friend WithEvents lblDepthUnits As System.Windows.Forms.Label
    Friend WithEvents lblCoord As System.Windows.Forms.Label
End Class
