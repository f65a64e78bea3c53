<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Prefs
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
        Me.grpEle = New System.Windows.Forms.GroupBox()
        Me.cbMetric = New System.Windows.Forms.CheckBox()
        Me.grpCoord = New System.Windows.Forms.GroupBox()
        Me.grpPMsort = New System.Windows.Forms.GroupBox()
        Me.grpPMcolor = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbShowPathColor = New System.Windows.Forms.TextBox()
        Me.lbPathColor = New System.Windows.Forms.ListBox()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.grpCcontrol = New System.Windows.Forms.GroupBox()
        Me.grpColorSet = New System.Windows.Forms.GroupBox()
        Me.grpSetProps = New System.Windows.Forms.GroupBox()
        Me.rbtnSETnone = New System.Windows.Forms.RadioButton()
        Me.rbtnSETtext = New System.Windows.Forms.RadioButton()
        Me.rbtnSETicon = New System.Windows.Forms.RadioButton()
        Me.rbtnSETroute = New System.Windows.Forms.RadioButton()
        Me.rbtnSETtrack = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tbShowInvColor = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnSetColor = New System.Windows.Forms.Button()
        Me.tbICONscale = New System.Windows.Forms.MaskedTextBox()
        Me.tbTEXTscale = New System.Windows.Forms.MaskedTextBox()
        Me.tbTRKwidth = New System.Windows.Forms.MaskedTextBox()
        Me.tbRTEwidth = New System.Windows.Forms.MaskedTextBox()
        Me.tbTRKopacity = New System.Windows.Forms.MaskedTextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.tbRTEopacity = New System.Windows.Forms.MaskedTextBox()
        Me.tbICONopacity = New System.Windows.Forms.MaskedTextBox()
        Me.tbTEXTopacity = New System.Windows.Forms.MaskedTextBox()
        Me.cbEndura = New System.Windows.Forms.CheckBox()
        Me.gbLow = New System.Windows.Forms.GroupBox()
        Me.cbEnduraWRT = New System.Windows.Forms.CheckBox()
        Me.gbDeLorme = New System.Windows.Forms.GroupBox()
        Me.cbDeLormeWRT = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cbOutTracks = New System.Windows.Forms.CheckBox()
        Me.cbOutRoutes = New System.Windows.Forms.CheckBox()
        Me.cbOutPoints = New System.Windows.Forms.CheckBox()
        Me.tbDeLormeDocs = New System.Windows.Forms.TextBox()
        Me.tbUSERbase = New System.Windows.Forms.TextBox()
        Me.tbGOOGLEbase = New System.Windows.Forms.TextBox()
        Me.cbCsetTrack = New System.Windows.Forms.CheckBox()
        Me.tbTEXTcolor = New System.Windows.Forms.TextBox()
        Me.tbICONcolor = New System.Windows.Forms.TextBox()
        Me.tbRTEcolor = New System.Windows.Forms.TextBox()
        Me.tbTRKcolor = New System.Windows.Forms.TextBox()
        Me.cbColorAuto = New System.Windows.Forms.CheckBox()
        Me.cbColoredSet = New System.Windows.Forms.CheckBox()
        Me.rbtnPMSnone = New System.Windows.Forms.RadioButton()
        Me.rbtnPMSroute = New System.Windows.Forms.RadioButton()
        Me.rbtnPMSz2a = New System.Windows.Forms.RadioButton()
        Me.rbtnPMSa2z = New System.Windows.Forms.RadioButton()
        Me.rbtnDegMinSec = New System.Windows.Forms.RadioButton()
        Me.rbtnDegMin = New System.Windows.Forms.RadioButton()
        Me.rbtnDeg = New System.Windows.Forms.RadioButton()
        Me.grpEle.SuspendLayout()
        Me.grpCoord.SuspendLayout()
        Me.grpPMsort.SuspendLayout()
        Me.grpPMcolor.SuspendLayout()
        Me.grpCcontrol.SuspendLayout()
        Me.grpColorSet.SuspendLayout()
        Me.grpSetProps.SuspendLayout()
        Me.gbLow.SuspendLayout()
        Me.gbDeLorme.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpEle
        '
        Me.grpEle.Controls.Add(Me.cbMetric)
        Me.grpEle.Location = New System.Drawing.Point(106, 3)
        Me.grpEle.Name = "grpEle"
        Me.grpEle.Size = New System.Drawing.Size(70, 49)
        Me.grpEle.TabIndex = 0
        Me.grpEle.TabStop = False
        Me.grpEle.Text = "Elevation"
        '
        'cbMetric
        '
        Me.cbMetric.AutoSize = True
        Me.cbMetric.Location = New System.Drawing.Point(6, 20)
        Me.cbMetric.Name = "cbMetric"
        Me.cbMetric.Size = New System.Drawing.Size(55, 17)
        Me.cbMetric.TabIndex = 0
        Me.cbMetric.Text = "Metric"
        Me.cbMetric.UseVisualStyleBackColor = True
        '
        'grpCoord
        '
        Me.grpCoord.Controls.Add(Me.rbtnDegMinSec)
        Me.grpCoord.Controls.Add(Me.rbtnDegMin)
        Me.grpCoord.Controls.Add(Me.rbtnDeg)
        Me.grpCoord.Enabled = False
        Me.grpCoord.Location = New System.Drawing.Point(12, 58)
        Me.grpCoord.Name = "grpCoord"
        Me.grpCoord.Size = New System.Drawing.Size(164, 92)
        Me.grpCoord.TabIndex = 1
        Me.grpCoord.TabStop = False
        Me.grpCoord.Text = "Coordinates"
        Me.grpCoord.Visible = False
        '
        'grpPMsort
        '
        Me.grpPMsort.Controls.Add(Me.rbtnPMSnone)
        Me.grpPMsort.Controls.Add(Me.rbtnPMSroute)
        Me.grpPMsort.Controls.Add(Me.rbtnPMSz2a)
        Me.grpPMsort.Controls.Add(Me.rbtnPMSa2z)
        Me.grpPMsort.Location = New System.Drawing.Point(555, 165)
        Me.grpPMsort.Name = "grpPMsort"
        Me.grpPMsort.Size = New System.Drawing.Size(125, 114)
        Me.grpPMsort.TabIndex = 0
        Me.grpPMsort.TabStop = False
        Me.grpPMsort.Text = "Placemark Sort Order"
        '
        'grpPMcolor
        '
        Me.grpPMcolor.Controls.Add(Me.cbColoredSet)
        Me.grpPMcolor.Location = New System.Drawing.Point(15, 225)
        Me.grpPMcolor.Name = "grpPMcolor"
        Me.grpPMcolor.Size = New System.Drawing.Size(128, 43)
        Me.grpPMcolor.TabIndex = 1
        Me.grpPMcolor.TabStop = False
        Me.grpPMcolor.Text = "User Icons"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 165)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "KML"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(233, 175)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(305, 26)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Colors are updated here upon translation to KML if ""automatic""." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Selections are automa" & _
            "tically saved."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(452, 311)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Opacity"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(501, 311)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Scale"
        '
        'tbShowPathColor
        '
        Me.tbShowPathColor.BackColor = System.Drawing.Color.Goldenrod
        Me.tbShowPathColor.Enabled = False
        Me.tbShowPathColor.Location = New System.Drawing.Point(300, 305)
        Me.tbShowPathColor.Multiline = True
        Me.tbShowPathColor.Name = "tbShowPathColor"
        Me.tbShowPathColor.Size = New System.Drawing.Size(39, 148)
        Me.tbShowPathColor.TabIndex = 15
        '
        'lbPathColor
        '
        Me.lbPathColor.FormattingEnabled = True
        Me.lbPathColor.Location = New System.Drawing.Point(153, 306)
        Me.lbPathColor.Name = "lbPathColor"
        Me.lbPathColor.Size = New System.Drawing.Size(138, 147)
        Me.lbPathColor.TabIndex = 16
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2})
        Me.ShapeContainer1.Size = New System.Drawing.Size(692, 466)
        Me.ShapeContainer1.TabIndex = 18
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = -1
        Me.LineShape2.X2 = 690
        Me.LineShape2.Y1 = 154
        Me.LineShape2.Y2 = 155
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 44)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "DeLorme Docs"
        '
        'grpCcontrol
        '
        Me.grpCcontrol.Controls.Add(Me.cbColorAuto)
        Me.grpCcontrol.Location = New System.Drawing.Point(15, 364)
        Me.grpCcontrol.Name = "grpCcontrol"
        Me.grpCcontrol.Size = New System.Drawing.Size(128, 40)
        Me.grpCcontrol.TabIndex = 34
        Me.grpCcontrol.TabStop = False
        Me.grpCcontrol.Text = "Color control"
        '
        'grpColorSet
        '
        Me.grpColorSet.Controls.Add(Me.cbCsetTrack)
        Me.grpColorSet.Location = New System.Drawing.Point(15, 410)
        Me.grpColorSet.Name = "grpColorSet"
        Me.grpColorSet.Size = New System.Drawing.Size(128, 44)
        Me.grpColorSet.TabIndex = 44
        Me.grpColorSet.TabStop = False
        Me.grpColorSet.Text = "Color Selection Set"
        '
        'grpSetProps
        '
        Me.grpSetProps.Controls.Add(Me.rbtnSETnone)
        Me.grpSetProps.Controls.Add(Me.rbtnSETtext)
        Me.grpSetProps.Controls.Add(Me.rbtnSETicon)
        Me.grpSetProps.Controls.Add(Me.rbtnSETroute)
        Me.grpSetProps.Controls.Add(Me.rbtnSETtrack)
        Me.grpSetProps.Location = New System.Drawing.Point(368, 307)
        Me.grpSetProps.Name = "grpSetProps"
        Me.grpSetProps.Size = New System.Drawing.Size(81, 146)
        Me.grpSetProps.TabIndex = 45
        Me.grpSetProps.TabStop = False
        Me.grpSetProps.Text = "Change Item"
        '
        'rbtnSETnone
        '
        Me.rbtnSETnone.AutoSize = True
        Me.rbtnSETnone.Checked = True
        Me.rbtnSETnone.Location = New System.Drawing.Point(6, 20)
        Me.rbtnSETnone.Name = "rbtnSETnone"
        Me.rbtnSETnone.Size = New System.Drawing.Size(51, 17)
        Me.rbtnSETnone.TabIndex = 4
        Me.rbtnSETnone.TabStop = True
        Me.rbtnSETnone.Text = "None"
        Me.rbtnSETnone.UseVisualStyleBackColor = True
        '
        'rbtnSETtext
        '
        Me.rbtnSETtext.AutoSize = True
        Me.rbtnSETtext.Location = New System.Drawing.Point(6, 123)
        Me.rbtnSETtext.Name = "rbtnSETtext"
        Me.rbtnSETtext.Size = New System.Drawing.Size(46, 17)
        Me.rbtnSETtext.TabIndex = 3
        Me.rbtnSETtext.Text = "Text"
        Me.rbtnSETtext.UseVisualStyleBackColor = True
        '
        'rbtnSETicon
        '
        Me.rbtnSETicon.AutoSize = True
        Me.rbtnSETicon.Location = New System.Drawing.Point(6, 98)
        Me.rbtnSETicon.Name = "rbtnSETicon"
        Me.rbtnSETicon.Size = New System.Drawing.Size(46, 17)
        Me.rbtnSETicon.TabIndex = 2
        Me.rbtnSETicon.Text = "Icon"
        Me.rbtnSETicon.UseVisualStyleBackColor = True
        '
        'rbtnSETroute
        '
        Me.rbtnSETroute.AutoSize = True
        Me.rbtnSETroute.Location = New System.Drawing.Point(6, 73)
        Me.rbtnSETroute.Name = "rbtnSETroute"
        Me.rbtnSETroute.Size = New System.Drawing.Size(54, 17)
        Me.rbtnSETroute.TabIndex = 1
        Me.rbtnSETroute.Text = "Route"
        Me.rbtnSETroute.UseVisualStyleBackColor = True
        '
        'rbtnSETtrack
        '
        Me.rbtnSETtrack.AutoSize = True
        Me.rbtnSETtrack.Location = New System.Drawing.Point(6, 47)
        Me.rbtnSETtrack.Name = "rbtnSETtrack"
        Me.rbtnSETtrack.Size = New System.Drawing.Size(53, 17)
        Me.rbtnSETtrack.TabIndex = 0
        Me.rbtnSETtrack.Text = "Track"
        Me.rbtnSETtrack.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 188)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(191, 13)
        Me.Label4.TabIndex = 46
        Me.Label4.Text = "Using BOLD selections is recomended!"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(455, 311)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 26)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Opacity" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     %"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(501, 311)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 26)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Scale /" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Width"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(153, 232)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(92, 13)
        Me.Label13.TabIndex = 54
        Me.Label13.Text = "Google Icon Base"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(153, 255)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 13)
        Me.Label14.TabIndex = 56
        Me.Label14.Text = "User Icon Base"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(15, 9)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 13)
        Me.Label12.TabIndex = 57
        Me.Label12.Text = "GENERAL"
        '
        'tbShowInvColor
        '
        Me.tbShowInvColor.BackColor = System.Drawing.Color.DarkGoldenrod
        Me.tbShowInvColor.Enabled = False
        Me.tbShowInvColor.Location = New System.Drawing.Point(345, 305)
        Me.tbShowInvColor.Multiline = True
        Me.tbShowInvColor.Name = "tbShowInvColor"
        Me.tbShowInvColor.Size = New System.Drawing.Size(15, 148)
        Me.tbShowInvColor.TabIndex = 58
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(342, 279)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 13)
        Me.Label2.TabIndex = 59
        Me.Label2.Text = "inv"
        '
        'btnSetColor
        '
        Me.btnSetColor.Location = New System.Drawing.Point(570, 319)
        Me.btnSetColor.Name = "btnSetColor"
        Me.btnSetColor.Size = New System.Drawing.Size(75, 23)
        Me.btnSetColor.TabIndex = 60
        Me.btnSetColor.Text = "Set Color"
        Me.btnSetColor.UseVisualStyleBackColor = True
        '
        'tbICONscale
        '
        Me.tbICONscale.AsciiOnly = True
        Me.tbICONscale.BeepOnError = True
        Me.tbICONscale.Location = New System.Drawing.Point(516, 402)
        Me.tbICONscale.Mask = "0.0"
        Me.tbICONscale.Name = "tbICONscale"
        Me.tbICONscale.Size = New System.Drawing.Size(22, 20)
        Me.tbICONscale.TabIndex = 61
        Me.tbICONscale.Text = "10"
        '
        'tbTEXTscale
        '
        Me.tbTEXTscale.AsciiOnly = True
        Me.tbTEXTscale.BeepOnError = True
        Me.tbTEXTscale.Location = New System.Drawing.Point(516, 430)
        Me.tbTEXTscale.Mask = "0.0"
        Me.tbTEXTscale.Name = "tbTEXTscale"
        Me.tbTEXTscale.Size = New System.Drawing.Size(22, 20)
        Me.tbTEXTscale.TabIndex = 62
        Me.tbTEXTscale.Text = "10"
        '
        'tbTRKwidth
        '
        Me.tbTRKwidth.AsciiOnly = True
        Me.tbTRKwidth.BeepOnError = True
        Me.tbTRKwidth.Location = New System.Drawing.Point(526, 351)
        Me.tbTRKwidth.Mask = "0"
        Me.tbTRKwidth.Name = "tbTRKwidth"
        Me.tbTRKwidth.Size = New System.Drawing.Size(12, 20)
        Me.tbTRKwidth.TabIndex = 63
        Me.tbTRKwidth.Text = "4"
        '
        'tbRTEwidth
        '
        Me.tbRTEwidth.AsciiOnly = True
        Me.tbRTEwidth.BeepOnError = True
        Me.tbRTEwidth.Location = New System.Drawing.Point(526, 376)
        Me.tbRTEwidth.Mask = "0"
        Me.tbRTEwidth.Name = "tbRTEwidth"
        Me.tbRTEwidth.Size = New System.Drawing.Size(12, 20)
        Me.tbRTEwidth.TabIndex = 64
        Me.tbRTEwidth.Text = "2"
        '
        'tbTRKopacity
        '
        Me.tbTRKopacity.Location = New System.Drawing.Point(467, 351)
        Me.tbTRKopacity.Mask = "900"
        Me.tbTRKopacity.Name = "tbTRKopacity"
        Me.tbTRKopacity.Size = New System.Drawing.Size(24, 20)
        Me.tbTRKopacity.TabIndex = 65
        Me.tbTRKopacity.Text = " 70"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(632, 9)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(48, 23)
        Me.btnCancel.TabIndex = 66
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'tbRTEopacity
        '
        Me.tbRTEopacity.Location = New System.Drawing.Point(467, 376)
        Me.tbRTEopacity.Mask = "900"
        Me.tbRTEopacity.Name = "tbRTEopacity"
        Me.tbRTEopacity.Size = New System.Drawing.Size(24, 20)
        Me.tbRTEopacity.TabIndex = 67
        Me.tbRTEopacity.Text = " 90"
        '
        'tbICONopacity
        '
        Me.tbICONopacity.Location = New System.Drawing.Point(467, 402)
        Me.tbICONopacity.Mask = "900"
        Me.tbICONopacity.Name = "tbICONopacity"
        Me.tbICONopacity.Size = New System.Drawing.Size(24, 20)
        Me.tbICONopacity.TabIndex = 68
        Me.tbICONopacity.Text = " 70"
        '
        'tbTEXTopacity
        '
        Me.tbTEXTopacity.Location = New System.Drawing.Point(467, 430)
        Me.tbTEXTopacity.Mask = "900"
        Me.tbTEXTopacity.Name = "tbTEXTopacity"
        Me.tbTEXTopacity.Size = New System.Drawing.Size(24, 20)
        Me.tbTEXTopacity.TabIndex = 69
        Me.tbTEXTopacity.Text = " 70"
        '
        'cbEndura
        '
        Me.cbEndura.AutoSize = True
        Me.cbEndura.Location = New System.Drawing.Point(10, 43)
        Me.cbEndura.Name = "cbEndura"
        Me.cbEndura.Size = New System.Drawing.Size(106, 17)
        Me.cbEndura.TabIndex = 70
        Me.cbEndura.Text = "Endura Input File"
        Me.cbEndura.UseVisualStyleBackColor = True
        '
        'gbLow
        '
        Me.gbLow.Controls.Add(Me.cbEnduraWRT)
        Me.gbLow.Controls.Add(Me.cbEndura)
        Me.gbLow.Location = New System.Drawing.Point(272, 3)
        Me.gbLow.Name = "gbLow"
        Me.gbLow.Size = New System.Drawing.Size(125, 72)
        Me.gbLow.TabIndex = 71
        Me.gbLow.TabStop = False
        Me.gbLow.Text = "Endura Options"
        '
        'cbEnduraWRT
        '
        Me.cbEnduraWRT.AutoSize = True
        Me.cbEnduraWRT.Location = New System.Drawing.Point(10, 20)
        Me.cbEnduraWRT.Name = "cbEnduraWRT"
        Me.cbEnduraWRT.Size = New System.Drawing.Size(110, 17)
        Me.cbEnduraWRT.TabIndex = 71
        Me.cbEnduraWRT.Text = "WRT Output Split"
        Me.cbEnduraWRT.UseVisualStyleBackColor = True
        '
        'gbDeLorme
        '
        Me.gbDeLorme.Controls.Add(Me.cbDeLormeWRT)
        Me.gbDeLorme.Controls.Add(Me.tbDeLormeDocs)
        Me.gbDeLorme.Controls.Add(Me.Label8)
        Me.gbDeLorme.Location = New System.Drawing.Point(272, 81)
        Me.gbDeLorme.Name = "gbDeLorme"
        Me.gbDeLorme.Size = New System.Drawing.Size(408, 69)
        Me.gbDeLorme.TabIndex = 72
        Me.gbDeLorme.TabStop = False
        Me.gbDeLorme.Text = "DeLorme Options"
        '
        'cbDeLormeWRT
        '
        Me.cbDeLormeWRT.AutoSize = True
        Me.cbDeLormeWRT.Location = New System.Drawing.Point(10, 19)
        Me.cbDeLormeWRT.Name = "cbDeLormeWRT"
        Me.cbDeLormeWRT.Size = New System.Drawing.Size(110, 17)
        Me.cbDeLormeWRT.TabIndex = 21
        Me.cbDeLormeWRT.Text = "WRT Output Split"
        Me.cbDeLormeWRT.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cbOutPoints)
        Me.GroupBox1.Controls.Add(Me.cbOutRoutes)
        Me.GroupBox1.Controls.Add(Me.cbOutTracks)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 274)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(128, 84)
        Me.GroupBox1.TabIndex = 73
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Output Types"
        '
        'cbOutTracks
        '
        Me.cbOutTracks.AutoSize = True
        Me.cbOutTracks.Checked = My.MySettings.Default.KML_OUT_Tracks
        Me.cbOutTracks.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbOutTracks.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "KML_OUT_Tracks", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cbOutTracks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbOutTracks.Location = New System.Drawing.Point(18, 19)
        Me.cbOutTracks.Name = "cbOutTracks"
        Me.cbOutTracks.Size = New System.Drawing.Size(65, 17)
        Me.cbOutTracks.TabIndex = 1
        Me.cbOutTracks.Text = "Tracks"
        Me.cbOutTracks.UseVisualStyleBackColor = True
        '
        'cbOutRoutes
        '
        Me.cbOutRoutes.AutoSize = True
        Me.cbOutRoutes.Checked = My.MySettings.Default.KML_OUT_Routes
        Me.cbOutRoutes.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "KML_OUT_Routes", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cbOutRoutes.Location = New System.Drawing.Point(18, 41)
        Me.cbOutRoutes.Name = "cbOutRoutes"
        Me.cbOutRoutes.Size = New System.Drawing.Size(60, 17)
        Me.cbOutRoutes.TabIndex = 2
        Me.cbOutRoutes.Text = "Routes"
        Me.cbOutRoutes.UseVisualStyleBackColor = True
        '
        'cbOutPoints
        '
        Me.cbOutPoints.AutoSize = True
        Me.cbOutPoints.Checked = My.MySettings.Default.KML_OUT_Points
        Me.cbOutPoints.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "KML_OUT_Points", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cbOutPoints.Location = New System.Drawing.Point(18, 63)
        Me.cbOutPoints.Name = "cbOutPoints"
        Me.cbOutPoints.Size = New System.Drawing.Size(55, 17)
        Me.cbOutPoints.TabIndex = 3
        Me.cbOutPoints.Text = "Points"
        Me.cbOutPoints.UseVisualStyleBackColor = True
        '
        'tbDeLormeDocs
        '
        Me.tbDeLormeDocs.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "DeLormeDocs", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.tbDeLormeDocs.Location = New System.Drawing.Point(91, 41)
        Me.tbDeLormeDocs.Name = "tbDeLormeDocs"
        Me.tbDeLormeDocs.Size = New System.Drawing.Size(311, 20)
        Me.tbDeLormeDocs.TabIndex = 20
        Me.tbDeLormeDocs.Text = My.MySettings.Default.DeLormeDocs
        '
        'tbUSERbase
        '
        Me.tbUSERbase.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "KML_Icons_User", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.tbUSERbase.Location = New System.Drawing.Point(251, 252)
        Me.tbUSERbase.Name = "tbUSERbase"
        Me.tbUSERbase.Size = New System.Drawing.Size(287, 20)
        Me.tbUSERbase.TabIndex = 55
        Me.tbUSERbase.Text = My.MySettings.Default.KML_Icons_User
        '
        'tbGOOGLEbase
        '
        Me.tbGOOGLEbase.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "KML_Icons_Google", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.tbGOOGLEbase.Location = New System.Drawing.Point(251, 229)
        Me.tbGOOGLEbase.Name = "tbGOOGLEbase"
        Me.tbGOOGLEbase.Size = New System.Drawing.Size(287, 20)
        Me.tbGOOGLEbase.TabIndex = 53
        Me.tbGOOGLEbase.Text = My.MySettings.Default.KML_Icons_Google
        '
        'cbCsetTrack
        '
        Me.cbCsetTrack.AutoSize = True
        Me.cbCsetTrack.Checked = My.MySettings.Default.KML_CSS_Trk
        Me.cbCsetTrack.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbCsetTrack.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "KML_CSS_Trk", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cbCsetTrack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCsetTrack.Location = New System.Drawing.Point(14, 19)
        Me.cbCsetTrack.Name = "cbCsetTrack"
        Me.cbCsetTrack.Size = New System.Drawing.Size(98, 17)
        Me.cbCsetTrack.TabIndex = 0
        Me.cbCsetTrack.Text = "Track Colors"
        Me.cbCsetTrack.UseVisualStyleBackColor = True
        '
        'tbTEXTcolor
        '
        Me.tbTEXTcolor.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "TextColorName", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.tbTEXTcolor.Enabled = False
        Me.tbTEXTcolor.Location = New System.Drawing.Point(552, 429)
        Me.tbTEXTcolor.MaxLength = 3
        Me.tbTEXTcolor.Name = "tbTEXTcolor"
        Me.tbTEXTcolor.ShortcutsEnabled = False
        Me.tbTEXTcolor.Size = New System.Drawing.Size(128, 20)
        Me.tbTEXTcolor.TabIndex = 41
        Me.tbTEXTcolor.Text = My.MySettings.Default.TextColorName
        Me.tbTEXTcolor.WordWrap = False
        '
        'tbICONcolor
        '
        Me.tbICONcolor.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "IconColorName", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.tbICONcolor.Enabled = False
        Me.tbICONcolor.Location = New System.Drawing.Point(552, 403)
        Me.tbICONcolor.MaxLength = 3
        Me.tbICONcolor.Name = "tbICONcolor"
        Me.tbICONcolor.ShortcutsEnabled = False
        Me.tbICONcolor.Size = New System.Drawing.Size(128, 20)
        Me.tbICONcolor.TabIndex = 40
        Me.tbICONcolor.Text = My.MySettings.Default.IconColorName
        Me.tbICONcolor.WordWrap = False
        '
        'tbRTEcolor
        '
        Me.tbRTEcolor.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "RouteColorName", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.tbRTEcolor.Enabled = False
        Me.tbRTEcolor.Location = New System.Drawing.Point(552, 377)
        Me.tbRTEcolor.MaxLength = 3
        Me.tbRTEcolor.Name = "tbRTEcolor"
        Me.tbRTEcolor.ShortcutsEnabled = False
        Me.tbRTEcolor.Size = New System.Drawing.Size(128, 20)
        Me.tbRTEcolor.TabIndex = 39
        Me.tbRTEcolor.Text = My.MySettings.Default.RouteColorName
        Me.tbRTEcolor.WordWrap = False
        '
        'tbTRKcolor
        '
        Me.tbTRKcolor.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "TrackColorName", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.tbTRKcolor.Enabled = False
        Me.tbTRKcolor.Location = New System.Drawing.Point(552, 351)
        Me.tbTRKcolor.MaxLength = 3
        Me.tbTRKcolor.Name = "tbTRKcolor"
        Me.tbTRKcolor.ShortcutsEnabled = False
        Me.tbTRKcolor.Size = New System.Drawing.Size(128, 20)
        Me.tbTRKcolor.TabIndex = 38
        Me.tbTRKcolor.Text = My.MySettings.Default.TrackColorName
        Me.tbTRKcolor.WordWrap = False
        '
        'cbColorAuto
        '
        Me.cbColorAuto.AutoSize = True
        Me.cbColorAuto.Checked = My.MySettings.Default.KML_Color_Auto
        Me.cbColorAuto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbColorAuto.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "KML_Color_Auto", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cbColorAuto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbColorAuto.Location = New System.Drawing.Point(17, 20)
        Me.cbColorAuto.Name = "cbColorAuto"
        Me.cbColorAuto.Size = New System.Drawing.Size(82, 17)
        Me.cbColorAuto.TabIndex = 0
        Me.cbColorAuto.Text = "Automatic"
        Me.cbColorAuto.UseVisualStyleBackColor = True
        '
        'cbColoredSet
        '
        Me.cbColoredSet.AutoSize = True
        Me.cbColoredSet.Checked = My.MySettings.Default.KML_Icon_ColoredSet
        Me.cbColoredSet.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "KML_Icon_ColoredSet", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cbColoredSet.Location = New System.Drawing.Point(18, 19)
        Me.cbColoredSet.Name = "cbColoredSet"
        Me.cbColoredSet.Size = New System.Drawing.Size(105, 17)
        Me.cbColoredSet.TabIndex = 0
        Me.cbColoredSet.Text = "Colored Icon Set"
        Me.cbColoredSet.UseVisualStyleBackColor = True
        '
        'rbtnPMSnone
        '
        Me.rbtnPMSnone.AutoSize = True
        Me.rbtnPMSnone.Checked = My.MySettings.Default.KML_PMS_None
        Me.rbtnPMSnone.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "KML_PMS_None", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.rbtnPMSnone.Location = New System.Drawing.Point(20, 90)
        Me.rbtnPMSnone.Name = "rbtnPMSnone"
        Me.rbtnPMSnone.Size = New System.Drawing.Size(51, 17)
        Me.rbtnPMSnone.TabIndex = 3
        Me.rbtnPMSnone.Text = "None"
        Me.rbtnPMSnone.UseVisualStyleBackColor = True
        '
        'rbtnPMSroute
        '
        Me.rbtnPMSroute.AutoSize = True
        Me.rbtnPMSroute.Checked = My.MySettings.Default.KML_PMS_Route
        Me.rbtnPMSroute.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "KML_PMS_Route", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.rbtnPMSroute.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnPMSroute.Location = New System.Drawing.Point(20, 21)
        Me.rbtnPMSroute.Name = "rbtnPMSroute"
        Me.rbtnPMSroute.Size = New System.Drawing.Size(59, 17)
        Me.rbtnPMSroute.TabIndex = 2
        Me.rbtnPMSroute.TabStop = True
        Me.rbtnPMSroute.Text = "Route"
        Me.rbtnPMSroute.UseVisualStyleBackColor = True
        '
        'rbtnPMSz2a
        '
        Me.rbtnPMSz2a.AutoSize = True
        Me.rbtnPMSz2a.Checked = My.MySettings.Default.KML_PMS_Z2A
        Me.rbtnPMSz2a.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "KML_PMS_Z2A", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.rbtnPMSz2a.Location = New System.Drawing.Point(20, 67)
        Me.rbtnPMSz2a.Name = "rbtnPMSz2a"
        Me.rbtnPMSz2a.Size = New System.Drawing.Size(54, 17)
        Me.rbtnPMSz2a.TabIndex = 1
        Me.rbtnPMSz2a.Text = "Z -> A"
        Me.rbtnPMSz2a.UseVisualStyleBackColor = True
        '
        'rbtnPMSa2z
        '
        Me.rbtnPMSa2z.AutoSize = True
        Me.rbtnPMSa2z.Checked = My.MySettings.Default.KML_PMS_A2Z
        Me.rbtnPMSa2z.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "KML_PMS_A2Z", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.rbtnPMSa2z.Location = New System.Drawing.Point(20, 44)
        Me.rbtnPMSa2z.Name = "rbtnPMSa2z"
        Me.rbtnPMSa2z.Size = New System.Drawing.Size(54, 17)
        Me.rbtnPMSa2z.TabIndex = 0
        Me.rbtnPMSa2z.Text = "A -> Z"
        Me.rbtnPMSa2z.UseVisualStyleBackColor = True
        '
        'rbtnDegMinSec
        '
        Me.rbtnDegMinSec.AutoSize = True
        Me.rbtnDegMinSec.Checked = My.MySettings.Default.DegreesMinutesSeconds
        Me.rbtnDegMinSec.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DegreesMinutesSeconds", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.rbtnDegMinSec.Location = New System.Drawing.Point(6, 65)
        Me.rbtnDegMinSec.Name = "rbtnDegMinSec"
        Me.rbtnDegMinSec.Size = New System.Drawing.Size(156, 17)
        Me.rbtnDegMinSec.TabIndex = 2
        Me.rbtnDegMinSec.Text = "Degrees, Minutes, Seconds"
        Me.rbtnDegMinSec.UseVisualStyleBackColor = True
        '
        'rbtnDegMin
        '
        Me.rbtnDegMin.AutoSize = True
        Me.rbtnDegMin.Checked = My.MySettings.Default.DegreesMinutes
        Me.rbtnDegMin.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DegreesMinutes", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.rbtnDegMin.Location = New System.Drawing.Point(6, 42)
        Me.rbtnDegMin.Name = "rbtnDegMin"
        Me.rbtnDegMin.Size = New System.Drawing.Size(108, 17)
        Me.rbtnDegMin.TabIndex = 1
        Me.rbtnDegMin.Text = "Degrees, Minutes"
        Me.rbtnDegMin.UseVisualStyleBackColor = True
        '
        'rbtnDeg
        '
        Me.rbtnDeg.AutoSize = True
        Me.rbtnDeg.Checked = My.MySettings.Default.Degrees
        Me.rbtnDeg.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "Degrees", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.rbtnDeg.Location = New System.Drawing.Point(6, 19)
        Me.rbtnDeg.Name = "rbtnDeg"
        Me.rbtnDeg.Size = New System.Drawing.Size(65, 17)
        Me.rbtnDeg.TabIndex = 0
        Me.rbtnDeg.TabStop = True
        Me.rbtnDeg.Text = "Degrees"
        Me.rbtnDeg.UseVisualStyleBackColor = True
        '
        'Prefs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(692, 466)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbDeLorme)
        Me.Controls.Add(Me.gbLow)
        Me.Controls.Add(Me.tbTEXTopacity)
        Me.Controls.Add(Me.tbICONopacity)
        Me.Controls.Add(Me.tbRTEopacity)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.tbTRKopacity)
        Me.Controls.Add(Me.tbRTEwidth)
        Me.Controls.Add(Me.tbTRKwidth)
        Me.Controls.Add(Me.tbTEXTscale)
        Me.Controls.Add(Me.tbICONscale)
        Me.Controls.Add(Me.btnSetColor)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbShowInvColor)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.tbUSERbase)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.tbGOOGLEbase)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.grpSetProps)
        Me.Controls.Add(Me.grpColorSet)
        Me.Controls.Add(Me.tbTEXTcolor)
        Me.Controls.Add(Me.tbICONcolor)
        Me.Controls.Add(Me.tbRTEcolor)
        Me.Controls.Add(Me.tbTRKcolor)
        Me.Controls.Add(Me.grpCcontrol)
        Me.Controls.Add(Me.lbPathColor)
        Me.Controls.Add(Me.tbShowPathColor)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grpPMcolor)
        Me.Controls.Add(Me.grpPMsort)
        Me.Controls.Add(Me.grpEle)
        Me.Controls.Add(Me.grpCoord)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Name = "Prefs"
        Me.Text = "Prefs"
        Me.grpEle.ResumeLayout(False)
        Me.grpEle.PerformLayout()
        Me.grpCoord.ResumeLayout(False)
        Me.grpCoord.PerformLayout()
        Me.grpPMsort.ResumeLayout(False)
        Me.grpPMsort.PerformLayout()
        Me.grpPMcolor.ResumeLayout(False)
        Me.grpPMcolor.PerformLayout()
        Me.grpCcontrol.ResumeLayout(False)
        Me.grpCcontrol.PerformLayout()
        Me.grpColorSet.ResumeLayout(False)
        Me.grpColorSet.PerformLayout()
        Me.grpSetProps.ResumeLayout(False)
        Me.grpSetProps.PerformLayout()
        Me.gbLow.ResumeLayout(False)
        Me.gbLow.PerformLayout()
        Me.gbDeLorme.ResumeLayout(False)
        Me.gbDeLorme.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpEle As System.Windows.Forms.GroupBox
    Friend WithEvents grpCoord As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnDeg As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnDegMin As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnDegMinSec As System.Windows.Forms.RadioButton
    Friend WithEvents grpPMsort As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnPMSnone As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnPMSroute As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnPMSz2a As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnPMSa2z As System.Windows.Forms.RadioButton
    Friend WithEvents grpPMcolor As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tbShowPathColor As System.Windows.Forms.TextBox
    Friend WithEvents lbPathColor As System.Windows.Forms.ListBox
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbDeLormeDocs As System.Windows.Forms.TextBox
    Friend WithEvents grpCcontrol As System.Windows.Forms.GroupBox
    Friend WithEvents tbTEXTcolor As System.Windows.Forms.TextBox
    Friend WithEvents tbICONcolor As System.Windows.Forms.TextBox
    Friend WithEvents tbRTEcolor As System.Windows.Forms.TextBox
    Friend WithEvents tbTRKcolor As System.Windows.Forms.TextBox
    Friend WithEvents grpColorSet As System.Windows.Forms.GroupBox
    Friend WithEvents grpSetProps As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnSETicon As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnSETroute As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnSETtrack As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnSETtext As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tbGOOGLEbase As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents tbUSERbase As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents rbtnSETnone As System.Windows.Forms.RadioButton
    Friend WithEvents tbShowInvColor As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbColoredSet As System.Windows.Forms.CheckBox
    Friend WithEvents cbColorAuto As System.Windows.Forms.CheckBox
    Friend WithEvents cbCsetTrack As System.Windows.Forms.CheckBox
    Friend WithEvents btnSetColor As System.Windows.Forms.Button
    Friend WithEvents tbICONscale As System.Windows.Forms.MaskedTextBox
    Friend WithEvents tbTEXTscale As System.Windows.Forms.MaskedTextBox
    Friend WithEvents tbTRKwidth As System.Windows.Forms.MaskedTextBox
    Friend WithEvents tbRTEwidth As System.Windows.Forms.MaskedTextBox
    Friend WithEvents tbTRKopacity As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents tbRTEopacity As System.Windows.Forms.MaskedTextBox
    Friend WithEvents tbICONopacity As System.Windows.Forms.MaskedTextBox
    Friend WithEvents tbTEXTopacity As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cbEndura As System.Windows.Forms.CheckBox
    Friend WithEvents cbMetric As System.Windows.Forms.CheckBox
    Friend WithEvents gbLow As System.Windows.Forms.GroupBox
    Friend WithEvents cbEnduraWRT As System.Windows.Forms.CheckBox
    Friend WithEvents gbDeLorme As System.Windows.Forms.GroupBox
    Friend WithEvents cbDeLormeWRT As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cbOutTracks As System.Windows.Forms.CheckBox
    Friend WithEvents cbOutPoints As System.Windows.Forms.CheckBox
    Friend WithEvents cbOutRoutes As System.Windows.Forms.CheckBox
End Class
