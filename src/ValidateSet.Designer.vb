<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ValidateSet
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
        Me.lbValSet = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.mtbColumns = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnGenerate = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbLat = New System.Windows.Forms.TextBox()
        Me.tbLon = New System.Windows.Forms.TextBox()
        Me.tbRow = New System.Windows.Forms.TextBox()
        Me.tbCol = New System.Windows.Forms.TextBox()
        Me.cbSort = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'lbValSet
        '
        Me.lbValSet.FormattingEnabled = True
        Me.lbValSet.Location = New System.Drawing.Point(31, 46)
        Me.lbValSet.Name = "lbValSet"
        Me.lbValSet.Size = New System.Drawing.Size(188, 173)
        Me.lbValSet.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(413, 123)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(145, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Row Spacing (< 1.0 degrees)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(400, 162)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(158, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Column Spacing (< 1.0 degrees)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'mtbColumns
        '
        Me.mtbColumns.Location = New System.Drawing.Point(580, 199)
        Me.mtbColumns.Mask = "90"
        Me.mtbColumns.Name = "mtbColumns"
        Me.mtbColumns.Size = New System.Drawing.Size(21, 20)
        Me.mtbColumns.TabIndex = 6
        Me.mtbColumns.Text = "10"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(520, 202)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Columns"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(488, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Start Latitude"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(479, 85)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Start Longitude"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnGenerate
        '
        Me.btnGenerate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGenerate.Location = New System.Drawing.Point(271, 46)
        Me.btnGenerate.Name = "btnGenerate"
        Me.btnGenerate.Size = New System.Drawing.Size(75, 175)
        Me.btnGenerate.TabIndex = 12
        Me.btnGenerate.Text = "Generate"
        Me.btnGenerate.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(28, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(201, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Select a vendor set for output  validation:"
        '
        'tbLat
        '
        Me.tbLat.Location = New System.Drawing.Point(580, 46)
        Me.tbLat.Name = "tbLat"
        Me.tbLat.Size = New System.Drawing.Size(59, 20)
        Me.tbLat.TabIndex = 16
        Me.tbLat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbLon
        '
        Me.tbLon.Location = New System.Drawing.Point(580, 82)
        Me.tbLon.Name = "tbLon"
        Me.tbLon.Size = New System.Drawing.Size(59, 20)
        Me.tbLon.TabIndex = 17
        Me.tbLon.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbRow
        '
        Me.tbRow.Location = New System.Drawing.Point(580, 120)
        Me.tbRow.Name = "tbRow"
        Me.tbRow.Size = New System.Drawing.Size(59, 20)
        Me.tbRow.TabIndex = 18
        '
        'tbCol
        '
        Me.tbCol.Location = New System.Drawing.Point(580, 159)
        Me.tbCol.Name = "tbCol"
        Me.tbCol.Size = New System.Drawing.Size(59, 20)
        Me.tbCol.TabIndex = 19
        '
        'cbSort
        '
        Me.cbSort.AutoSize = True
        Me.cbSort.Checked = True
        Me.cbSort.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSort.Location = New System.Drawing.Point(403, 201)
        Me.cbSort.Name = "cbSort"
        Me.cbSort.Size = New System.Drawing.Size(87, 17)
        Me.cbSort.TabIndex = 20
        Me.cbSort.Text = "Sort Symbols"
        Me.cbSort.UseVisualStyleBackColor = True
        '
        'ValidateSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(690, 256)
        Me.Controls.Add(Me.cbSort)
        Me.Controls.Add(Me.tbCol)
        Me.Controls.Add(Me.tbRow)
        Me.Controls.Add(Me.tbLon)
        Me.Controls.Add(Me.tbLat)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnGenerate)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.mtbColumns)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbValSet)
        Me.Name = "ValidateSet"
        Me.Text = "ValidateSet"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbValSet As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mtbColumns As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnGenerate As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbLat As System.Windows.Forms.TextBox
    Friend WithEvents tbLon As System.Windows.Forms.TextBox
    Friend WithEvents tbRow As System.Windows.Forms.TextBox
    Friend WithEvents tbCol As System.Windows.Forms.TextBox
    Friend WithEvents cbSort As System.Windows.Forms.CheckBox
End Class
