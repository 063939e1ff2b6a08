<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class MainDisplay
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents CommandAbout As System.Windows.Forms.Button
	Public WithEvents PictureFWHM As System.Windows.Forms.PictureBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents CommandSetup As System.Windows.Forms.Button
	Public WithEvents CommandSelect As System.Windows.Forms.Button
	Public WithEvents CommandStartAbort As System.Windows.Forms.Button
	Public WithEvents LabelBadReadings As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents LabelStar2Moved As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents LabelStar1Moved As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents LabelTransDev As System.Windows.Forms.Label
	Public WithEvents LabelLongDev As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents LabelStar2Coords As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents LabelStar1Coords As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents LabelSeeingR0 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents LabelSeeingFWHM As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LabelBadReadings = New System.Windows.Forms.Label()
        Me.CommandAbout = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.PictureFWHM = New System.Windows.Forms.PictureBox()
        Me.CommandSetup = New System.Windows.Forms.Button()
        Me.CommandSelect = New System.Windows.Forms.Button()
        Me.CommandStartAbort = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LabelStar2Moved = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LabelStar1Moved = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LabelTransDev = New System.Windows.Forms.Label()
        Me.LabelLongDev = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabelStar2Coords = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabelStar1Coords = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LabelSeeingR0 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LabelSeeingFWHM = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        CType(Me.PictureFWHM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelBadReadings
        '
        Me.LabelBadReadings.BackColor = System.Drawing.SystemColors.Control
        Me.LabelBadReadings.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelBadReadings.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBadReadings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelBadReadings.Location = New System.Drawing.Point(160, 104)
        Me.LabelBadReadings.Name = "LabelBadReadings"
        Me.LabelBadReadings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelBadReadings.Size = New System.Drawing.Size(41, 17)
        Me.LabelBadReadings.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.LabelBadReadings, "Percentage of readings where star was not detected, non-zero values indicate very " &
        "poor seeing")
        '
        'CommandAbout
        '
        Me.CommandAbout.BackColor = System.Drawing.SystemColors.Control
        Me.CommandAbout.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandAbout.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandAbout.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandAbout.Location = New System.Drawing.Point(160, 392)
        Me.CommandAbout.Name = "CommandAbout"
        Me.CommandAbout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandAbout.Size = New System.Drawing.Size(89, 33)
        Me.CommandAbout.TabIndex = 21
        Me.CommandAbout.Text = "About"
        Me.CommandAbout.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.PictureFWHM)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 208)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(265, 105)
        Me.Frame1.TabIndex = 9
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Seeing History : FWHM in arcsecs"
        '
        'PictureFWHM
        '
        Me.PictureFWHM.BackColor = System.Drawing.SystemColors.Control
        Me.PictureFWHM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureFWHM.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureFWHM.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PictureFWHM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictureFWHM.Location = New System.Drawing.Point(8, 16)
        Me.PictureFWHM.Name = "PictureFWHM"
        Me.PictureFWHM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureFWHM.Size = New System.Drawing.Size(249, 81)
        Me.PictureFWHM.TabIndex = 10
        Me.PictureFWHM.TabStop = False
        '
        'CommandSetup
        '
        Me.CommandSetup.BackColor = System.Drawing.SystemColors.Control
        Me.CommandSetup.CausesValidation = False
        Me.CommandSetup.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandSetup.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandSetup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandSetup.Location = New System.Drawing.Point(32, 392)
        Me.CommandSetup.Name = "CommandSetup"
        Me.CommandSetup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandSetup.Size = New System.Drawing.Size(89, 33)
        Me.CommandSetup.TabIndex = 8
        Me.CommandSetup.Text = "Setup"
        Me.CommandSetup.UseVisualStyleBackColor = False
        '
        'CommandSelect
        '
        Me.CommandSelect.BackColor = System.Drawing.SystemColors.Control
        Me.CommandSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandSelect.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandSelect.Location = New System.Drawing.Point(160, 336)
        Me.CommandSelect.Name = "CommandSelect"
        Me.CommandSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandSelect.Size = New System.Drawing.Size(89, 37)
        Me.CommandSelect.TabIndex = 7
        Me.CommandSelect.Text = "Select Stars"
        Me.CommandSelect.UseVisualStyleBackColor = False
        '
        'CommandStartAbort
        '
        Me.CommandStartAbort.BackColor = System.Drawing.SystemColors.Control
        Me.CommandStartAbort.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandStartAbort.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandStartAbort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandStartAbort.Location = New System.Drawing.Point(32, 336)
        Me.CommandStartAbort.Name = "CommandStartAbort"
        Me.CommandStartAbort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandStartAbort.Size = New System.Drawing.Size(89, 37)
        Me.CommandStartAbort.TabIndex = 6
        Me.CommandStartAbort.Text = "Start Monitoring"
        Me.CommandStartAbort.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(16, 104)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(121, 17)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Failed Star Detection:"
        '
        'LabelStar2Moved
        '
        Me.LabelStar2Moved.BackColor = System.Drawing.SystemColors.Control
        Me.LabelStar2Moved.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelStar2Moved.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStar2Moved.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelStar2Moved.Location = New System.Drawing.Point(232, 176)
        Me.LabelStar2Moved.Name = "LabelStar2Moved"
        Me.LabelStar2Moved.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelStar2Moved.Size = New System.Drawing.Size(33, 17)
        Me.LabelStar2Moved.TabIndex = 20
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(144, 176)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(73, 17)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Star 2 moved:"
        '
        'LabelStar1Moved
        '
        Me.LabelStar1Moved.BackColor = System.Drawing.SystemColors.Control
        Me.LabelStar1Moved.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelStar1Moved.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStar1Moved.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelStar1Moved.Location = New System.Drawing.Point(96, 176)
        Me.LabelStar1Moved.Name = "LabelStar1Moved"
        Me.LabelStar1Moved.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelStar1Moved.Size = New System.Drawing.Size(33, 17)
        Me.LabelStar1Moved.TabIndex = 18
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 176)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(73, 17)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Star 1 moved:"
        '
        'LabelTransDev
        '
        Me.LabelTransDev.BackColor = System.Drawing.SystemColors.Control
        Me.LabelTransDev.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelTransDev.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTransDev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelTransDev.Location = New System.Drawing.Point(248, 80)
        Me.LabelTransDev.Name = "LabelTransDev"
        Me.LabelTransDev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelTransDev.Size = New System.Drawing.Size(25, 17)
        Me.LabelTransDev.TabIndex = 16
        '
        'LabelLongDev
        '
        Me.LabelLongDev.BackColor = System.Drawing.SystemColors.Control
        Me.LabelLongDev.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelLongDev.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLongDev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelLongDev.Location = New System.Drawing.Point(104, 80)
        Me.LabelLongDev.Name = "LabelLongDev"
        Me.LabelLongDev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelLongDev.Size = New System.Drawing.Size(33, 17)
        Me.LabelLongDev.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(144, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(97, 17)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Transverse RMS:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(89, 17)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Longitude RMS:"
        '
        'LabelStar2Coords
        '
        Me.LabelStar2Coords.BackColor = System.Drawing.SystemColors.Control
        Me.LabelStar2Coords.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelStar2Coords.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStar2Coords.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelStar2Coords.Location = New System.Drawing.Point(200, 152)
        Me.LabelStar2Coords.Name = "LabelStar2Coords"
        Me.LabelStar2Coords.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelStar2Coords.Size = New System.Drawing.Size(73, 17)
        Me.LabelStar2Coords.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(144, 152)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(49, 17)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Star 2 @"
        '
        'LabelStar1Coords
        '
        Me.LabelStar1Coords.BackColor = System.Drawing.SystemColors.Control
        Me.LabelStar1Coords.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelStar1Coords.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStar1Coords.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelStar1Coords.Location = New System.Drawing.Point(64, 152)
        Me.LabelStar1Coords.Name = "LabelStar1Coords"
        Me.LabelStar1Coords.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelStar1Coords.Size = New System.Drawing.Size(73, 17)
        Me.LabelStar1Coords.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 152)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(49, 17)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Star 1 @"
        '
        'LabelSeeingR0
        '
        Me.LabelSeeingR0.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSeeingR0.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSeeingR0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSeeingR0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSeeingR0.Location = New System.Drawing.Point(160, 48)
        Me.LabelSeeingR0.Name = "LabelSeeingR0"
        Me.LabelSeeingR0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSeeingR0.Size = New System.Drawing.Size(105, 17)
        Me.LabelSeeingR0.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(64, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(81, 17)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = " Seeing r0:"
        '
        'LabelSeeingFWHM
        '
        Me.LabelSeeingFWHM.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSeeingFWHM.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSeeingFWHM.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSeeingFWHM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSeeingFWHM.Location = New System.Drawing.Point(160, 8)
        Me.LabelSeeingFWHM.Name = "LabelSeeingFWHM"
        Me.LabelSeeingFWHM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSeeingFWHM.Size = New System.Drawing.Size(113, 25)
        Me.LabelSeeingFWHM.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(137, 25)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Seeing FWHM:"
        '
        'MainDisplay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(282, 445)
        Me.Controls.Add(Me.CommandAbout)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.CommandSetup)
        Me.Controls.Add(Me.CommandSelect)
        Me.Controls.Add(Me.CommandStartAbort)
        Me.Controls.Add(Me.LabelBadReadings)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.LabelStar2Moved)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.LabelStar1Moved)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LabelTransDev)
        Me.Controls.Add(Me.LabelLongDev)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LabelStar2Coords)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabelStar1Coords)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.LabelSeeingR0)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.LabelSeeingFWHM)
        Me.Controls.Add(Me.Label3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MainDisplay"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Seeing Monitor"
        Me.Frame1.ResumeLayout(False)
        CType(Me.PictureFWHM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
