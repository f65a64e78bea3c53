<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MergeWpt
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbMergeFile = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbFromVendor = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnMergeFile = New System.Windows.Forms.Button()
        Me.tbFromSet = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnCheckSet = New System.Windows.Forms.Button()
        Me.lbMergeSet = New System.Windows.Forms.ListBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnMergeSet = New System.Windows.Forms.Button()
        Me.cbSortMerge = New System.Windows.Forms.CheckBox()
        Me.tbPoints = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbMergeVendor = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbCaches = New System.Windows.Forms.TextBox()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbMergePoints = New System.Windows.Forms.TextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tbMergeCaches = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbAsk = New System.Windows.Forms.RadioButton()
        Me.rbSkip = New System.Windows.Forms.RadioButton()
        Me.rbReplace = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 149)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Merge Vendor"
        '
        'tbMergeFile
        '
        Me.tbMergeFile.Enabled = False
        Me.tbMergeFile.Location = New System.Drawing.Point(93, 106)
        Me.tbMergeFile.Name = "tbMergeFile"
        Me.tbMergeFile.Size = New System.Drawing.Size(377, 20)
        Me.tbMergeFile.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "From Vendor"
        '
        'tbFromVendor
        '
        Me.tbFromVendor.Enabled = False
        Me.tbFromVendor.Location = New System.Drawing.Point(88, 20)
        Me.tbFromVendor.Name = "tbFromVendor"
        Me.tbFromVendor.Size = New System.Drawing.Size(137, 20)
        Me.tbFromVendor.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(282, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "From Set"
        '
        'btnMergeFile
        '
        Me.btnMergeFile.Location = New System.Drawing.Point(12, 104)
        Me.btnMergeFile.Name = "btnMergeFile"
        Me.btnMergeFile.Size = New System.Drawing.Size(75, 23)
        Me.btnMergeFile.TabIndex = 5
        Me.btnMergeFile.Text = "Merge File"
        Me.btnMergeFile.UseVisualStyleBackColor = True
        '
        'tbFromSet
        '
        Me.tbFromSet.Enabled = False
        Me.tbFromSet.Location = New System.Drawing.Point(338, 20)
        Me.tbFromSet.Name = "tbFromSet"
        Me.tbFromSet.Size = New System.Drawing.Size(135, 20)
        Me.tbFromSet.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(275, 149)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Merge Set"
        '
        'btnCheckSet
        '
        Me.btnCheckSet.Location = New System.Drawing.Point(490, 104)
        Me.btnCheckSet.Name = "btnCheckSet"
        Me.btnCheckSet.Size = New System.Drawing.Size(75, 23)
        Me.btnCheckSet.TabIndex = 10
        Me.btnCheckSet.Text = "CheckSet"
        Me.btnCheckSet.UseVisualStyleBackColor = True
        '
        'lbMergeSet
        '
        Me.lbMergeSet.FormattingEnabled = True
        Me.lbMergeSet.Location = New System.Drawing.Point(337, 148)
        Me.lbMergeSet.Name = "lbMergeSet"
        Me.lbMergeSet.Size = New System.Drawing.Size(136, 108)
        Me.lbMergeSet.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(230, 269)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(342, 26)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Reminder:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  Merged file will be translated to " & _
            "same set as ""From Vendor"" if different."
        '
        'btnMergeSet
        '
        Me.btnMergeSet.Location = New System.Drawing.Point(490, 194)
        Me.btnMergeSet.Name = "btnMergeSet"
        Me.btnMergeSet.Size = New System.Drawing.Size(75, 23)
        Me.btnMergeSet.TabIndex = 14
        Me.btnMergeSet.Text = "Merge"
        Me.btnMergeSet.UseVisualStyleBackColor = True
        '
        'cbSortMerge
        '
        Me.cbSortMerge.AutoSize = True
        Me.cbSortMerge.Checked = True
        Me.cbSortMerge.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSortMerge.Location = New System.Drawing.Point(12, 229)
        Me.cbSortMerge.Name = "cbSortMerge"
        Me.cbSortMerge.Size = New System.Drawing.Size(239, 17)
        Me.cbSortMerge.TabIndex = 15
        Me.cbSortMerge.Text = "Sort merged waypoints into existing collection"
        Me.cbSortMerge.UseVisualStyleBackColor = True
        '
        'tbPoints
        '
        Me.tbPoints.Enabled = False
        Me.tbPoints.Location = New System.Drawing.Point(88, 54)
        Me.tbPoints.Name = "tbPoints"
        Me.tbPoints.Size = New System.Drawing.Size(63, 20)
        Me.tbPoints.TabIndex = 16
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(27, 57)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Points"
        '
        'tbMergeVendor
        '
        Me.tbMergeVendor.Enabled = False
        Me.tbMergeVendor.Location = New System.Drawing.Point(96, 146)
        Me.tbMergeVendor.Name = "tbMergeVendor"
        Me.tbMergeVendor.Size = New System.Drawing.Size(137, 20)
        Me.tbMergeVendor.TabIndex = 18
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(167, 57)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Caches"
        '
        'tbCaches
        '
        Me.tbCaches.Enabled = False
        Me.tbCaches.Location = New System.Drawing.Point(226, 54)
        Me.tbCaches.Name = "tbCaches"
        Me.tbCaches.Size = New System.Drawing.Size(62, 20)
        Me.tbCaches.TabIndex = 19
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(575, 348)
        Me.ShapeContainer1.TabIndex = 21
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = -2
        Me.LineShape1.X2 = 576
        Me.LineShape1.Y1 = 87
        Me.LineShape1.Y2 = 86
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(27, 188)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(36, 13)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Points"
        '
        'tbMergePoints
        '
        Me.tbMergePoints.Enabled = False
        Me.tbMergePoints.Location = New System.Drawing.Point(79, 185)
        Me.tbMergePoints.Name = "tbMergePoints"
        Me.tbMergePoints.Size = New System.Drawing.Size(63, 20)
        Me.tbMergePoints.TabIndex = 23
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(-27, 399)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(239, 17)
        Me.CheckBox1.TabIndex = 22
        Me.CheckBox1.Text = "Sort merged waypoints into existing collection"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(167, 188)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "Caches"
        '
        'tbMergeCaches
        '
        Me.tbMergeCaches.Enabled = False
        Me.tbMergeCaches.Location = New System.Drawing.Point(226, 185)
        Me.tbMergeCaches.Name = "tbMergeCaches"
        Me.tbMergeCaches.Size = New System.Drawing.Size(62, 20)
        Me.tbMergeCaches.TabIndex = 25
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(239, 310)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(287, 13)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "Merged waypoints  will still need to have translation applied!"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbReplace)
        Me.GroupBox1.Controls.Add(Me.rbSkip)
        Me.GroupBox1.Controls.Add(Me.rbAsk)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 269)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 54)
        Me.GroupBox1.TabIndex = 28
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Duplicate Waypoints"
        '
        'rbAsk
        '
        Me.rbAsk.AutoSize = True
        Me.rbAsk.Location = New System.Drawing.Point(6, 19)
        Me.rbAsk.Name = "rbAsk"
        Me.rbAsk.Size = New System.Drawing.Size(43, 17)
        Me.rbAsk.TabIndex = 0
        Me.rbAsk.Text = "Ask"
        Me.rbAsk.UseVisualStyleBackColor = True
        '
        'rbSkip
        '
        Me.rbSkip.AutoSize = True
        Me.rbSkip.Checked = True
        Me.rbSkip.Location = New System.Drawing.Point(66, 20)
        Me.rbSkip.Name = "rbSkip"
        Me.rbSkip.Size = New System.Drawing.Size(46, 17)
        Me.rbSkip.TabIndex = 1
        Me.rbSkip.TabStop = True
        Me.rbSkip.Text = "Skip"
        Me.rbSkip.UseVisualStyleBackColor = True
        '
        'rbReplace
        '
        Me.rbReplace.AutoSize = True
        Me.rbReplace.Location = New System.Drawing.Point(129, 20)
        Me.rbReplace.Name = "rbReplace"
        Me.rbReplace.Size = New System.Drawing.Size(65, 17)
        Me.rbReplace.TabIndex = 2
        Me.rbReplace.Text = "Replace"
        Me.rbReplace.UseVisualStyleBackColor = True
        '
        'MergeWpt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(575, 348)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.tbMergeCaches)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.tbMergePoints)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.tbCaches)
        Me.Controls.Add(Me.tbMergeVendor)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tbPoints)
        Me.Controls.Add(Me.cbSortMerge)
        Me.Controls.Add(Me.btnMergeSet)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lbMergeSet)
        Me.Controls.Add(Me.btnCheckSet)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tbFromSet)
        Me.Controls.Add(Me.btnMergeFile)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbFromVendor)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbMergeFile)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Name = "MergeWpt"
        Me.Text = "MergeWpt"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbMergeFile As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbFromVendor As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnMergeFile As System.Windows.Forms.Button
    Friend WithEvents tbFromSet As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnCheckSet As System.Windows.Forms.Button
    Friend WithEvents lbMergeSet As System.Windows.Forms.ListBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnMergeSet As System.Windows.Forms.Button
    Friend WithEvents cbSortMerge As System.Windows.Forms.CheckBox
    Friend WithEvents tbPoints As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbMergeVendor As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tbCaches As System.Windows.Forms.TextBox
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbMergePoints As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tbMergeCaches As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbReplace As System.Windows.Forms.RadioButton
    Friend WithEvents rbSkip As System.Windows.Forms.RadioButton
    Friend WithEvents rbAsk As System.Windows.Forms.RadioButton
End Class
