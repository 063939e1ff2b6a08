<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Setup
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
	Public WithEvents LabelHoleDistance As System.Windows.Forms.Label
	Public WithEvents TextHoleDistance As System.Windows.Forms.TextBox
	Public WithEvents LabelHoleDiameter As System.Windows.Forms.Label
	Public WithEvents TextHoleDiameter As System.Windows.Forms.TextBox
	Public WithEvents LabelWavelength As System.Windows.Forms.Label
	Public WithEvents TextWavelength As System.Windows.Forms.TextBox
	Public WithEvents LabelSystemNoise As System.Windows.Forms.Label
	Public WithEvents TextSystemNoise As System.Windows.Forms.TextBox
	Public WithEvents LabelInitialExposure As System.Windows.Forms.Label
	Public WithEvents TextInitialExposure As System.Windows.Forms.TextBox
	Public WithEvents LabelMeasurementExposure As System.Windows.Forms.Label
	Public WithEvents TextMeasurementExposure As System.Windows.Forms.TextBox
	Public WithEvents LabelSamplesPerReading As System.Windows.Forms.Label
	Public WithEvents TextSamplesPerReading As System.Windows.Forms.TextBox
	Public WithEvents CommandOK As System.Windows.Forms.Button
	Public WithEvents CommandCancel As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.LabelHoleDistance = New System.Windows.Forms.Label()
        Me.TextHoleDistance = New System.Windows.Forms.TextBox()
        Me.LabelHoleDiameter = New System.Windows.Forms.Label()
        Me.TextHoleDiameter = New System.Windows.Forms.TextBox()
        Me.LabelWavelength = New System.Windows.Forms.Label()
        Me.TextWavelength = New System.Windows.Forms.TextBox()
        Me.LabelSystemNoise = New System.Windows.Forms.Label()
        Me.TextSystemNoise = New System.Windows.Forms.TextBox()
        Me.LabelInitialExposure = New System.Windows.Forms.Label()
        Me.TextInitialExposure = New System.Windows.Forms.TextBox()
        Me.LabelMeasurementExposure = New System.Windows.Forms.Label()
        Me.TextMeasurementExposure = New System.Windows.Forms.TextBox()
        Me.LabelSamplesPerReading = New System.Windows.Forms.Label()
        Me.TextSamplesPerReading = New System.Windows.Forms.TextBox()
        Me.CommandOK = New System.Windows.Forms.Button()
        Me.CommandCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelHoleDistance
        '
        Me.LabelHoleDistance.Location = New System.Drawing.Point(8, 15)
        Me.LabelHoleDistance.Name = "LabelHoleDistance"
        Me.LabelHoleDistance.Size = New System.Drawing.Size(145, 17)
        Me.LabelHoleDistance.TabIndex = 0
        Me.LabelHoleDistance.Text = "Hole distance (mm):"
        '
        'TextHoleDistance
        '
        Me.TextHoleDistance.Location = New System.Drawing.Point(160, 12)
        Me.TextHoleDistance.Name = "TextHoleDistance"
        Me.TextHoleDistance.Size = New System.Drawing.Size(81, 20)
        Me.TextHoleDistance.TabIndex = 1
        '
        'LabelHoleDiameter
        '
        Me.LabelHoleDiameter.Location = New System.Drawing.Point(8, 41)
        Me.LabelHoleDiameter.Name = "LabelHoleDiameter"
        Me.LabelHoleDiameter.Size = New System.Drawing.Size(145, 17)
        Me.LabelHoleDiameter.TabIndex = 2
        Me.LabelHoleDiameter.Text = "Hole diameter (mm):"
        '
        'TextHoleDiameter
        '
        Me.TextHoleDiameter.Location = New System.Drawing.Point(160, 38)
        Me.TextHoleDiameter.Name = "TextHoleDiameter"
        Me.TextHoleDiameter.Size = New System.Drawing.Size(81, 20)
        Me.TextHoleDiameter.TabIndex = 3
        '
        'LabelWavelength
        '
        Me.LabelWavelength.Location = New System.Drawing.Point(8, 67)
        Me.LabelWavelength.Name = "LabelWavelength"
        Me.LabelWavelength.Size = New System.Drawing.Size(145, 17)
        Me.LabelWavelength.TabIndex = 4
        Me.LabelWavelength.Text = "Wavelength (micrometres):"
        '
        'TextWavelength
        '
        Me.TextWavelength.Location = New System.Drawing.Point(160, 64)
        Me.TextWavelength.Name = "TextWavelength"
        Me.TextWavelength.Size = New System.Drawing.Size(81, 20)
        Me.TextWavelength.TabIndex = 5
        '
        'LabelSystemNoise
        '
        Me.LabelSystemNoise.Location = New System.Drawing.Point(8, 93)
        Me.LabelSystemNoise.Name = "LabelSystemNoise"
        Me.LabelSystemNoise.Size = New System.Drawing.Size(145, 17)
        Me.LabelSystemNoise.TabIndex = 6
        Me.LabelSystemNoise.Text = "System noise:"
        '
        'TextSystemNoise
        '
        Me.TextSystemNoise.Location = New System.Drawing.Point(160, 90)
        Me.TextSystemNoise.Name = "TextSystemNoise"
        Me.TextSystemNoise.Size = New System.Drawing.Size(81, 20)
        Me.TextSystemNoise.TabIndex = 7
        '
        'LabelInitialExposure
        '
        Me.LabelInitialExposure.Location = New System.Drawing.Point(8, 119)
        Me.LabelInitialExposure.Name = "LabelInitialExposure"
        Me.LabelInitialExposure.Size = New System.Drawing.Size(145, 17)
        Me.LabelInitialExposure.TabIndex = 8
        Me.LabelInitialExposure.Text = "Initial exposure (s):"
        '
        'TextInitialExposure
        '
        Me.TextInitialExposure.Location = New System.Drawing.Point(160, 116)
        Me.TextInitialExposure.Name = "TextInitialExposure"
        Me.TextInitialExposure.Size = New System.Drawing.Size(81, 20)
        Me.TextInitialExposure.TabIndex = 9
        '
        'LabelMeasurementExposure
        '
        Me.LabelMeasurementExposure.Location = New System.Drawing.Point(8, 145)
        Me.LabelMeasurementExposure.Name = "LabelMeasurementExposure"
        Me.LabelMeasurementExposure.Size = New System.Drawing.Size(145, 17)
        Me.LabelMeasurementExposure.TabIndex = 10
        Me.LabelMeasurementExposure.Text = "Measurement exposure (s):"
        '
        'TextMeasurementExposure
        '
        Me.TextMeasurementExposure.Location = New System.Drawing.Point(160, 142)
        Me.TextMeasurementExposure.Name = "TextMeasurementExposure"
        Me.TextMeasurementExposure.Size = New System.Drawing.Size(81, 20)
        Me.TextMeasurementExposure.TabIndex = 11
        '
        'LabelSamplesPerReading
        '
        Me.LabelSamplesPerReading.Location = New System.Drawing.Point(8, 171)
        Me.LabelSamplesPerReading.Name = "LabelSamplesPerReading"
        Me.LabelSamplesPerReading.Size = New System.Drawing.Size(145, 17)
        Me.LabelSamplesPerReading.TabIndex = 12
        Me.LabelSamplesPerReading.Text = "Samples per reading:"
        '
        'TextSamplesPerReading
        '
        Me.TextSamplesPerReading.Location = New System.Drawing.Point(160, 168)
        Me.TextSamplesPerReading.Name = "TextSamplesPerReading"
        Me.TextSamplesPerReading.Size = New System.Drawing.Size(81, 20)
        Me.TextSamplesPerReading.TabIndex = 13
        '
        'CommandOK
        '
        Me.CommandOK.Location = New System.Drawing.Point(32, 200)
        Me.CommandOK.Name = "CommandOK"
        Me.CommandOK.Size = New System.Drawing.Size(89, 33)
        Me.CommandOK.TabIndex = 14
        Me.CommandOK.Text = "OK"
        '
        'CommandCancel
        '
        Me.CommandCancel.Location = New System.Drawing.Point(144, 200)
        Me.CommandCancel.Name = "CommandCancel"
        Me.CommandCancel.Size = New System.Drawing.Size(89, 33)
        Me.CommandCancel.TabIndex = 15
        Me.CommandCancel.Text = "Cancel"
        '
        'Setup
        '
        Me.AcceptButton = Me.CommandOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CommandCancel
        Me.ClientSize = New System.Drawing.Size(253, 245)
        Me.Controls.Add(Me.LabelHoleDistance)
        Me.Controls.Add(Me.TextHoleDistance)
        Me.Controls.Add(Me.LabelHoleDiameter)
        Me.Controls.Add(Me.TextHoleDiameter)
        Me.Controls.Add(Me.LabelWavelength)
        Me.Controls.Add(Me.TextWavelength)
        Me.Controls.Add(Me.LabelSystemNoise)
        Me.Controls.Add(Me.TextSystemNoise)
        Me.Controls.Add(Me.LabelInitialExposure)
        Me.Controls.Add(Me.TextInitialExposure)
        Me.Controls.Add(Me.LabelMeasurementExposure)
        Me.Controls.Add(Me.TextMeasurementExposure)
        Me.Controls.Add(Me.LabelSamplesPerReading)
        Me.Controls.Add(Me.TextSamplesPerReading)
        Me.Controls.Add(Me.CommandOK)
        Me.Controls.Add(Me.CommandCancel)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Setup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Setup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
