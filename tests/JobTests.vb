''' <summary>
''' One test for each job, from the program's start.
''' </summary>
Public Class JobTests

    <Fact>
    Public Sub StartLinksTheCameraAndLoadsTheSettings()
        ' Both fields are set to -1 first, so the comparison below shows that starting the program
        ' replaced them with the saved settings.
        holeDistance = -1
        samplesPerReading = -1
        Dim main As MainDisplay = StartProgram(Sky)

        ' No message box opened, so the camera linked over the sky file; with no sky file, start
        ' shows "Failed to start camera."
        Assert.Empty(Messages)
        Dim saved = Global.SeeingMonitor.My.MySettings.Default
        ' The seven saved settings must equal Module1's fields in this order, with
        ' samplesPerReading made a Single to sit in the same array as the rest.
        Assert.Equal({saved.holeDistance, saved.holeDiameter, saved.wavelength, saved.systemNoise, saved.initialExposure, saved.measurementExposure, saved.samplesPerReading},
                     {holeDistance, holeDiameter, wavelength, systemNoise, initialExposure, measurementExposure, CSng(samplesPerReading)})
        Assert.Equal("0 arcsecs", main.LabelSeeingFWHM.Text)
        Assert.Equal("0 cm", main.LabelSeeingR0.Text)
        Assert.Equal("0%", main.LabelBadReadings.Text)
        ' Start Monitoring stays disabled until stars are selected, as
        ' SelectStarsTakesAFullFrameAndTwoClicks shows.
        Assert.False(main.CommandStartAbort.Enabled)
    End Sub

    <Fact>
    Public Sub AboutShowsTheFileVersion()
        Dim main As MainDisplay = StartProgram(Sky)
        ' The answerer timer closes the About box and keeps its text in Messages, which must hold
        ' exactly that one box.
        main.CommandAbout.PerformClick()

        Dim version As String = Diagnostics.FileVersionInfo.GetVersionInfo(GetType(MainDisplay).Assembly.Location).FileVersion
        Assert.EndsWith(" - Version " & version, Assert.Single(Messages))
    End Sub

    <Fact>
    Public Sub SetupTakesNewValuesOnOkAndLeavesThemOnCancel()
        Dim main As MainDisplay = StartProgram(Sky)
        Dim shown As String = Nothing
        ' The step is queued before the click because the program then waits in the dialog. It
        ' returns False, and is tried again on the next tick, until the Setup form is visible.
        Later(Function()
                  Dim dialog = CType(OpenForm("Setup"), Setup)
                  If dialog Is Nothing Then Return False
                  dialog.TextHoleDistance.Text = "160"
                  dialog.TextHoleDiameter.Text = "60"
                  dialog.TextWavelength.Text = "0.55"
                  dialog.TextSystemNoise.Text = "0.1"
                  dialog.TextInitialExposure.Text = "0.02"
                  dialog.TextMeasurementExposure.Text = "0.05"
                  dialog.TextSamplesPerReading.Text = "30"
                  dialog.CommandOK.PerformClick()
                  Return True
              End Function)
        main.CommandSetup.PerformClick()

        Dim saved = Global.SeeingMonitor.My.MySettings.Default
        ' Reload reads the stored settings again, so the second comparison shows that OK saved the
        ' values and did not only set Module1's fields.
        saved.Reload()
        Dim expected As Single() = {160, 60, 0.55, 0.1, 0.02, 0.05, 30}
        Assert.Equal(expected, {holeDistance, holeDiameter, wavelength, systemNoise, initialExposure, measurementExposure, CSng(samplesPerReading)})
        Assert.Equal(expected, {saved.holeDistance, saved.holeDiameter, saved.wavelength, saved.systemNoise, saved.initialExposure, saved.measurementExposure, CSng(saved.samplesPerReading)})

        ' On the second opening, VisibleChanged must show 160 again, and Cancel must drop the
        ' typed 999.
        Later(Function()
                  Dim dialog = CType(OpenForm("Setup"), Setup)
                  If dialog Is Nothing Then Return False
                  shown = dialog.TextHoleDistance.Text
                  dialog.TextHoleDistance.Text = "999"
                  dialog.CommandCancel.PerformClick()
                  Return True
              End Function)
        main.CommandSetup.PerformClick()

        Assert.Equal("160", shown)
        Assert.Equal(160, holeDistance)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub SelectStarsTakesAFullFrameAndTwoClicks()
        Dim main As MainDisplay = StartProgram(Sky)
        SelectStars(main, 32, 98, 78, 102)

        ' The selection exposure is the whole camera, 300 x 200 from CameraXSize and CameraYSize.
        Assert.Equal(New Size(300, 200), CameraImage().Size)
        Assert.True(main.CommandStartAbort.Enabled)
        Assert.True(main.CommandSelect.Enabled)
        Assert.True(main.CommandSetup.Enabled)
    End Sub

    ''' <summary>
    ''' By hand: 1 pixel is atan(9 um / 1000 mm) = 9e-6 rad. With D = 50 mm, d = 150 mm and
    ''' lambda = 0.5 um, sigma-l = 2 (0.179 D^-1/3 - 0.0968 d^-1/3) = 0.60739 and sigma-t =
    ''' 2 (0.179 D^-1/3 - 0.145 d^-1/3) = 0.42596, so r0 = ((8.1e-11 / (0.60739 lambda^2))^-0.6 +
    ''' (8.1e-11 / (0.42596 lambda^2))^-0.6) / 2 = (0.023108 + 0.018676) / 2 = 0.020892 m, and
    ''' FWHM = 0.98 lambda / r0 = 2.3454e-5 rad = 4.8377 arcsec.
    ''' </summary>
    <Fact>
    Public Sub MonitoringLogsAReadingUntilStopped()
        Dim main As MainDisplay = StartProgram(Sky)
        ' The geometry is set after start, which loads the saved settings over it, so that it
        ' matches the hand calculation above.
        holeDistance = 150
        holeDiameter = 50
        wavelength = 0.5
        SelectStars(main, 32, 98, 78, 102)
        Dim subframe As Size
        Monitor(main, Function()
                          ' An image narrower than the 300 px full frame is a subframe; the last
                          ' one seen before the first reading ends is kept.
                          If CameraImage().Width <> 300 Then subframe = CameraImage().Size
                          Return FirstReadingDone(main)()
                      End Function)

        ' The stars' box, 30 to 81 by 100 to 101, plus 50 px on each side within the camera.
        Assert.Equal(New Size(131, 101), subframe)
        Dim rows As String()() = LogRows()
        Assert.Equal(10, rows(0).Length)
        ' Column 1 is the airmass, followed by each star's x and y in subframe pixels; star 1 at
        ' (30, 100), less the subframe corner (0, 50), gives 30, 50.
        Assert.Equal({"1", "30", "50", "79", "49"}, rows(1).Skip(1).ToArray())
        Assert.Equal({"1", "30", "50", "81", "51"}, rows(2).Skip(1).ToArray())
        ' Row 3 is the reading's summary. From column 6 on, it holds the two RMS motions in
        ' pixels, r0 in metres and the FWHM in arcsecs.
        Dim summary As Double() = rows(3).Skip(6).Select(Function(field) Val(field)).ToArray()
        Assert.Equal(1, summary(0), 4)
        Assert.Equal(1, summary(1), 4)
        Assert.Equal(0.020892, summary(2), 5)
        Assert.Equal(4.8377, summary(3), 3)
        ' 4.8377 shows as 4.83, so the label cuts the FWHM to two decimals rather than rounding
        ' it.
        Assert.Equal("4.83 arcsecs", main.LabelSeeingFWHM.Text)
        ' An r0 of 0.020892 m is 2.09 cm, and the label shows it in whole centimetres.
        Assert.Equal("2 cm", main.LabelSeeingR0.Text)
        Assert.Equal("Start Monitoring", main.CommandStartAbort.Text)
    End Sub

End Class
