<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXl8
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXl8))
        Me.Label1 = New System.Windows.Forms.Label
        Me.tbWpts = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbTrans = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.tbXfile = New System.Windows.Forms.TextBox
        Me.tbINfile = New System.Windows.Forms.TextBox
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditPrefsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditWaypointStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FindWaypointStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tstbFind = New System.Windows.Forms.ToolStripTextBox
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.toolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.MergeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeLormeWptRteTrkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WaypointToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyTranslationFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenTranslationFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GenerateValidationFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tstbNote = New System.Windows.Forms.ToolStripTextBox
        Me.btnInFile = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnApply = New System.Windows.Forms.Button
        Me.lbFromSet = New System.Windows.Forms.ListBox
        Me.lbToSet = New System.Windows.Forms.ListBox
        Me.tbFromVendor = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.tbCaches = New System.Windows.Forms.TextBox
        Me.lvWpts = New System.Windows.Forms.ListView
        Me.chName = New System.Windows.Forms.ColumnHeader
        Me.chExisting = New System.Windows.Forms.ColumnHeader
        Me.chTrans = New System.Windows.Forms.ColumnHeader
        Me.chComment = New System.Windows.Forms.ColumnHeader
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssl2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.btnTestInSet = New System.Windows.Forms.Button
        Me.tbRoutes = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.tbTracks = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.tbToVendor = New System.Windows.Forms.TextBox
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.GPXdataBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ZalnevioOrgToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.GPXdataBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(201, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Wpts:"
        '
        'tbWpts
        '
        Me.tbWpts.Enabled = False
        Me.tbWpts.Location = New System.Drawing.Point(242, 81)
        Me.tbWpts.Name = "tbWpts"
        Me.tbWpts.ReadOnly = True
        Me.tbWpts.Size = New System.Drawing.Size(50, 20)
        Me.tbWpts.TabIndex = 5
        Me.tbWpts.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(176, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Translated:"
        '
        'tbTrans
        '
        Me.tbTrans.Enabled = False
        Me.tbTrans.Location = New System.Drawing.Point(242, 105)
        Me.tbTrans.Name = "tbTrans"
        Me.tbTrans.ReadOnly = True
        Me.tbTrans.Size = New System.Drawing.Size(50, 20)
        Me.tbTrans.TabIndex = 7
        Me.tbTrans.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Translation File:"
        '
        'btnSave
        '
        Me.btnSave.Enabled = False
        Me.btnSave.Location = New System.Drawing.Point(705, 96)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 29)
        Me.btnSave.TabIndex = 9
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'tbXfile
        '
        Me.tbXfile.Location = New System.Drawing.Point(99, 27)
        Me.tbXfile.Name = "tbXfile"
        Me.tbXfile.ReadOnly = True
        Me.tbXfile.Size = New System.Drawing.Size(395, 20)
        Me.tbXfile.TabIndex = 10
        Me.tbXfile.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbINfile
        '
        Me.tbINfile.Location = New System.Drawing.Point(99, 52)
        Me.tbINfile.Name = "tbINfile"
        Me.tbINfile.ReadOnly = True
        Me.tbINfile.Size = New System.Drawing.Size(395, 20)
        Me.tbINfile.TabIndex = 12
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.MergeToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem, Me.tstbNote})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(792, 25)
        Me.MenuStrip1.TabIndex = 13
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.toolStripSeparator, Me.SaveAsToolStripMenuItem, Me.ToolStripSeparator6, Me.PrintToolStripMenuItem, Me.PrintPreviewToolStripMenuItem, Me.toolStripSeparator2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 21)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = CType(resources.GetObject("OpenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.OpenToolStripMenuItem.Text = "&Open"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(148, 6)
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save &As ..."
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(148, 6)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Enabled = False
        Me.PrintToolStripMenuItem.Image = CType(resources.GetObject("PrintToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.PrintToolStripMenuItem.Text = "&Print"
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Enabled = False
        Me.PrintPreviewToolStripMenuItem.Image = CType(resources.GetObject("PrintPreviewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintPreviewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.PrintPreviewToolStripMenuItem.Text = "Print Pre&view"
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        Me.toolStripSeparator2.Size = New System.Drawing.Size(148, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditPrefsToolStripMenuItem, Me.EditWaypointStripMenuItem, Me.FindWaypointStripMenuItem, Me.toolStripSeparator3, Me.toolStripSeparator4})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(37, 21)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'EditPrefsToolStripMenuItem
        '
        Me.EditPrefsToolStripMenuItem.Name = "EditPrefsToolStripMenuItem"
        Me.EditPrefsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.EditPrefsToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.EditPrefsToolStripMenuItem.Text = "Edit Preferences"
        '
        'EditWaypointStripMenuItem
        '
        Me.EditWaypointStripMenuItem.Name = "EditWaypointStripMenuItem"
        Me.EditWaypointStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.EditWaypointStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.EditWaypointStripMenuItem.Text = "Edit Waypoint"
        '
        'FindWaypointStripMenuItem
        '
        Me.FindWaypointStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tstbFind})
        Me.FindWaypointStripMenuItem.Name = "FindWaypointStripMenuItem"
        Me.FindWaypointStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FindWaypointStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.FindWaypointStripMenuItem.Text = "Find Waypoint"
        '
        'tstbFind
        '
        Me.tstbFind.AcceptsReturn = True
        Me.tstbFind.AcceptsTab = True
        Me.tstbFind.Name = "tstbFind"
        Me.tstbFind.Size = New System.Drawing.Size(200, 21)
        '
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        Me.toolStripSeparator3.Size = New System.Drawing.Size(199, 6)
        '
        'toolStripSeparator4
        '
        Me.toolStripSeparator4.Name = "toolStripSeparator4"
        Me.toolStripSeparator4.Size = New System.Drawing.Size(199, 6)
        '
        'MergeToolStripMenuItem
        '
        Me.MergeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeLormeWptRteTrkToolStripMenuItem, Me.WaypointToolStripMenuItem})
        Me.MergeToolStripMenuItem.Name = "MergeToolStripMenuItem"
        Me.MergeToolStripMenuItem.Size = New System.Drawing.Size(49, 21)
        Me.MergeToolStripMenuItem.Text = "&Merge"
        '
        'DeLormeWptRteTrkToolStripMenuItem
        '
        Me.DeLormeWptRteTrkToolStripMenuItem.Name = "DeLormeWptRteTrkToolStripMenuItem"
        Me.DeLormeWptRteTrkToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.DeLormeWptRteTrkToolStripMenuItem.Text = "DeLorme Wpt Rte Trk"
        '
        'WaypointToolStripMenuItem
        '
        Me.WaypointToolStripMenuItem.Name = "WaypointToolStripMenuItem"
        Me.WaypointToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.WaypointToolStripMenuItem.Text = "Waypoint"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyTranslationFileToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.OpenTranslationFileToolStripMenuItem, Me.GenerateValidationFileToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(44, 21)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'CopyTranslationFileToolStripMenuItem
        '
        Me.CopyTranslationFileToolStripMenuItem.Enabled = False
        Me.CopyTranslationFileToolStripMenuItem.Name = "CopyTranslationFileToolStripMenuItem"
        Me.CopyTranslationFileToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.CopyTranslationFileToolStripMenuItem.Text = "Edit  translation file"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Enabled = False
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.OptionsToolStripMenuItem.Text = "Make translation default"
        '
        'OpenTranslationFileToolStripMenuItem
        '
        Me.OpenTranslationFileToolStripMenuItem.Enabled = False
        Me.OpenTranslationFileToolStripMenuItem.Name = "OpenTranslationFileToolStripMenuItem"
        Me.OpenTranslationFileToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.OpenTranslationFileToolStripMenuItem.Text = "Select Translation File"
        '
        'GenerateValidationFileToolStripMenuItem
        '
        Me.GenerateValidationFileToolStripMenuItem.Name = "GenerateValidationFileToolStripMenuItem"
        Me.GenerateValidationFileToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.GenerateValidationFileToolStripMenuItem.Text = "Generate Validation File"
        '
        'tstbNote
        '
        Me.tstbNote.Enabled = False
        Me.tstbNote.Name = "tstbNote"
        Me.tstbNote.ReadOnly = True
        Me.tstbNote.Size = New System.Drawing.Size(220, 21)
        '
        'btnInFile
        '
        Me.btnInFile.Location = New System.Drawing.Point(14, 49)
        Me.btnInFile.Name = "btnInFile"
        Me.btnInFile.Size = New System.Drawing.Size(75, 23)
        Me.btnInFile.TabIndex = 14
        Me.btnInFile.Text = "Input File"
        Me.btnInFile.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(500, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "In Set:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(492, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Out Set:"
        '
        'btnApply
        '
        Me.btnApply.Enabled = False
        Me.btnApply.Location = New System.Drawing.Point(705, 56)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(75, 23)
        Me.btnApply.TabIndex = 17
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'lbFromSet
        '
        Me.lbFromSet.FormattingEnabled = True
        Me.lbFromSet.Location = New System.Drawing.Point(544, 12)
        Me.lbFromSet.Name = "lbFromSet"
        Me.lbFromSet.Size = New System.Drawing.Size(155, 43)
        Me.lbFromSet.TabIndex = 18
        '
        'lbToSet
        '
        Me.lbToSet.FormattingEnabled = True
        Me.lbToSet.Location = New System.Drawing.Point(544, 56)
        Me.lbToSet.Name = "lbToSet"
        Me.lbToSet.Size = New System.Drawing.Size(155, 69)
        Me.lbToSet.TabIndex = 19
        '
        'tbFromVendor
        '
        Me.tbFromVendor.Location = New System.Drawing.Point(74, 82)
        Me.tbFromVendor.Name = "tbFromVendor"
        Me.tbFromVendor.ReadOnly = True
        Me.tbFromVendor.Size = New System.Drawing.Size(84, 20)
        Me.tbFromVendor.TabIndex = 27
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(11, 85)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 13)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "Vendor:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(298, 85)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 13)
        Me.Label11.TabIndex = 29
        Me.Label11.Text = "Caches:"
        '
        'tbCaches
        '
        Me.tbCaches.Enabled = False
        Me.tbCaches.Location = New System.Drawing.Point(350, 82)
        Me.tbCaches.Name = "tbCaches"
        Me.tbCaches.ReadOnly = True
        Me.tbCaches.Size = New System.Drawing.Size(50, 20)
        Me.tbCaches.TabIndex = 30
        Me.tbCaches.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lvWpts
        '
        Me.lvWpts.AutoArrange = False
        Me.lvWpts.BackColor = System.Drawing.Color.White
        Me.lvWpts.BackgroundImage = CType(resources.GetObject("lvWpts.BackgroundImage"), System.Drawing.Image)
        Me.lvWpts.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chName, Me.chExisting, Me.chTrans, Me.chComment})
        Me.lvWpts.FullRowSelect = True
        Me.lvWpts.GridLines = True
        Me.lvWpts.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvWpts.HideSelection = False
        Me.lvWpts.Location = New System.Drawing.Point(14, 131)
        Me.lvWpts.MultiSelect = False
        Me.lvWpts.Name = "lvWpts"
        Me.lvWpts.Size = New System.Drawing.Size(766, 401)
        Me.lvWpts.TabIndex = 0
        Me.lvWpts.UseCompatibleStateImageBehavior = False
        Me.lvWpts.View = System.Windows.Forms.View.Details
        '
        'chName
        '
        Me.chName.Text = "Waypoint Name"
        Me.chName.Width = 136
        '
        'chExisting
        '
        Me.chExisting.Text = "Existing Symbol"
        Me.chExisting.Width = 132
        '
        'chTrans
        '
        Me.chTrans.Text = "Translated Symbol"
        Me.chTrans.Width = 132
        '
        'chComment
        '
        Me.chComment.Text = "Comment"
        Me.chComment.Width = 344
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.tssl2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 540)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(792, 22)
        Me.StatusStrip1.Stretch = False
        Me.StatusStrip1.TabIndex = 31
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(42, 17)
        Me.ToolStripStatusLabel1.Text = "Status:"
        '
        'tssl2
        '
        Me.tssl2.Name = "tssl2"
        Me.tssl2.Size = New System.Drawing.Size(119, 17)
        Me.tssl2.Text = "Some text goes here..."
        '
        'btnTestInSet
        '
        Me.btnTestInSet.Enabled = False
        Me.btnTestInSet.Location = New System.Drawing.Point(705, 12)
        Me.btnTestInSet.Name = "btnTestInSet"
        Me.btnTestInSet.Size = New System.Drawing.Size(75, 23)
        Me.btnTestInSet.TabIndex = 33
        Me.btnTestInSet.Text = "Test In Set"
        Me.btnTestInSet.UseVisualStyleBackColor = True
        '
        'tbRoutes
        '
        Me.tbRoutes.BackColor = System.Drawing.SystemColors.Control
        Me.tbRoutes.Enabled = False
        Me.tbRoutes.Location = New System.Drawing.Point(456, 78)
        Me.tbRoutes.Name = "tbRoutes"
        Me.tbRoutes.Size = New System.Drawing.Size(20, 20)
        Me.tbRoutes.TabIndex = 34
        Me.tbRoutes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(406, 84)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "Routes:"
        '
        'tbTracks
        '
        Me.tbTracks.Enabled = False
        Me.tbTracks.Location = New System.Drawing.Point(456, 105)
        Me.tbTracks.Name = "tbTracks"
        Me.tbTracks.ReadOnly = True
        Me.tbTracks.Size = New System.Drawing.Size(20, 20)
        Me.tbTracks.TabIndex = 37
        Me.tbTracks.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(410, 108)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "Tracks:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 108)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 13)
        Me.Label8.TabIndex = 39
        Me.Label8.Text = "To Vendor:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbToVendor
        '
        Me.tbToVendor.Location = New System.Drawing.Point(74, 105)
        Me.tbToVendor.Name = "tbToVendor"
        Me.tbToVendor.ReadOnly = True
        Me.tbToVendor.Size = New System.Drawing.Size(84, 20)
        Me.tbToVendor.TabIndex = 38
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "..\..\HelpFiles\GPXl8r.chm"
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(150, 6)
        '
        'ZalnevioOrgToolStripMenuItem
        '
        Me.ZalnevioOrgToolStripMenuItem.Name = "ZalnevioOrgToolStripMenuItem"
        Me.ZalnevioOrgToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.ZalnevioOrgToolStripMenuItem.Text = "Zalnevio.Org"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.AboutToolStripMenuItem.Text = "&About..."
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PDFToolStripMenuItem, Me.toolStripSeparator5, Me.ZalnevioOrgToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 21)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'PDFToolStripMenuItem
        '
        Me.PDFToolStripMenuItem.Name = "PDFToolStripMenuItem"
        Me.PDFToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.PDFToolStripMenuItem.Text = "PDF Help File"
        '
        'frmXl8
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 562)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.tbToVendor)
        Me.Controls.Add(Me.tbTracks)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tbRoutes)
        Me.Controls.Add(Me.btnTestInSet)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lvWpts)
        Me.Controls.Add(Me.tbCaches)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.tbFromVendor)
        Me.Controls.Add(Me.lbToSet)
        Me.Controls.Add(Me.lbFromSet)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnInFile)
        Me.Controls.Add(Me.tbINfile)
        Me.Controls.Add(Me.tbXfile)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbTrans)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbWpts)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmXl8"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "ZalneVio.Org GPSxl8r =--> Waypoint and GPX-KML Translator"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.GPXdataBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbWpts As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbTrans As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents tbXfile As System.Windows.Forms.TextBox
    Friend WithEvents tbINfile As System.Windows.Forms.TextBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditWaypointStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindWaypointStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tstbNote As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnInFile As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents lbFromSet As System.Windows.Forms.ListBox
    Friend WithEvents MergeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbToSet As System.Windows.Forms.ListBox
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeLormeWptRteTrkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WaypointToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenTranslationFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CopyTranslationFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tbFromVendor As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents tbCaches As TextBox
    Friend WithEvents GPXdataBindingSource As BindingSource
    Friend WithEvents lvWpts As ListView
    Friend WithEvents chName As ColumnHeader
    Friend WithEvents chExisting As ColumnHeader
    Friend WithEvents chTrans As ColumnHeader
    Friend WithEvents chComment As ColumnHeader
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents tssl2 As ToolStripStatusLabel
    Friend WithEvents btnTestInSet As Button
    Friend WithEvents tstbFind As ToolStripTextBox
    Friend WithEvents tbRoutes As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents tbTracks As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents tbToVendor As TextBox
    Friend WithEvents HelpProvider1 As HelpProvider
    Friend WithEvents EditPrefsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GenerateValidationFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents toolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ZalnevioOrgToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PDFToolStripMenuItem As ToolStripMenuItem
End Class
