''' <summary>
''' The Setup dialog edits Module1's configuration fields. MainDisplay creates it once and shows it
''' again each time its Setup button is pressed.
''' </summary>
Partial Friend Class Setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each time the dialog opens, its fields show the current configuration.
    ''' </summary>
    Private Sub Setup_VisibleChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.VisibleChanged
        If Not Visible Then Exit Sub
        TextHoleDistance.Text = holeDistance
        TextHoleDiameter.Text = holeDiameter
        TextWavelength.Text = wavelength
        TextSystemNoise.Text = systemNoise
        TextInitialExposure.Text = initialExposure
        TextMeasurementExposure.Text = measurementExposure
        TextSamplesPerReading.Text = samplesPerReading
    End Sub

    ''' <summary>
    ''' The fields are taken only when each is a number and samplesPerReading is from 1 to 200,
    ''' which is all that MainDisplay's sample arrays hold.
    ''' </summary>
    Private Sub CommandOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandOK.Click
        For Each field As TextBox In New TextBox() {TextHoleDistance, TextHoleDiameter, TextWavelength, TextSystemNoise, TextInitialExposure, TextMeasurementExposure, TextSamplesPerReading}
            If Not IsNumeric(field.Text) Then
                MsgBox("Please enter a number.")
                field.Focus()
                Exit Sub
            End If
        Next
        If CDbl(TextSamplesPerReading.Text) < 1 Or CDbl(TextSamplesPerReading.Text) > 200 Then
            MsgBox("Samples per reading must be from 1 to 200.")
            TextSamplesPerReading.Focus()
            Exit Sub
        End If
        holeDistance = TextHoleDistance.Text
        holeDiameter = TextHoleDiameter.Text
        wavelength = TextWavelength.Text
        systemNoise = TextSystemNoise.Text
        initialExposure = TextInitialExposure.Text
        measurementExposure = TextMeasurementExposure.Text
        samplesPerReading = TextSamplesPerReading.Text
        Close()
    End Sub

    Private Sub CommandCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandCancel.Click
        Close()
    End Sub
End Class
