''' <summary>
''' The rules, branches and error paths that the jobs rest on.
''' </summary>
Public Class RuleTests

    ''' <summary>
    ''' Even so the settings are loaded, and Setup, which saves them as it closes, keeps them.
    ''' </summary>
    <Fact>
    Public Sub StartWithoutSkyFileFailsToStartTheCamera()
        ' The stored wavelength is kept, and Module1's is set to 0, so that saving fields that
        ' were never loaded would show up below.
        Dim saved = Global.SeeingMonitor.My.MySettings.Default
        Dim kept As Single = saved.wavelength
        wavelength = 0
        ' With no lines, the sky file is deleted, so the camera cannot link.
        Dim main As MainDisplay = StartProgram()
        Later(Function()
                  Dim dialog = CType(OpenForm("Setup"), Setup)
                  If dialog Is Nothing Then Return False
                  dialog.CommandCancel.PerformClick()
                  Return True
              End Function)
        main.CommandSetup.PerformClick()

        Assert.Equal({"Failed to start camera."}, Messages)
        ' The stored wavelength is unchanged, so the settings were loaded despite the failed link,
        ' and Setup saved them instead of the 0.
        saved.Reload()
        Assert.Equal(kept, saved.wavelength)
    End Sub

    <Fact>
    Public Sub SetupRefusesANonNumberAndTooManySamples()
        Dim main As MainDisplay = StartProgram(Sky)
        ' The loaded values are taken after start, for comparison once both refusals are done.
        Dim loaded As Single() = {wavelength, samplesPerReading}
        Dim stillOpen As Boolean
        Dim dialog As Setup = Nothing
        Later(Function()
                  dialog = CType(OpenForm("Setup"), Setup)
                  If dialog Is Nothing Then Return False
                  ' IsNumeric rejects "green", so OK shows the first message and returns before
                  ' any field is assigned.
                  dialog.TextWavelength.Text = "green"
                  dialog.CommandOK.PerformClick()
                  dialog.TextWavelength.Text = "0.6"
                  ' 500 is a number but is above 200, so OK refuses it too, and the dialog stays
                  ' open.
                  dialog.TextSamplesPerReading.Text = "500"
                  dialog.CommandOK.PerformClick()
                  stillOpen = dialog.Visible
                  dialog.CommandCancel.PerformClick()
                  Return True
              End Function)
        main.CommandSetup.PerformClick()

        Assert.True(stillOpen)
        Assert.Equal({"Please enter a number.", "Samples per reading must be from 1 to 200."}, Messages)
        Assert.Equal(loaded, {wavelength, samplesPerReading})
    End Sub

    <Fact>
    Public Sub AFailedDetectionIsCountedAndItsSlotRefilled()
        ' The added third frame has star 2 at only 6 pixels above background, after the two good
        ' frames.
        Dim main As MainDisplay = StartProgram(Sky.Concat({"30 100 20 80 100 6"}).ToArray())
        SelectStars(main, 30, 100, 80, 100)
        Monitor(main, FirstReadingDone(main))

        ' The faint frame comes between the two good ones, which fill the reading's two slots.
        Dim rows As String()() = LogRows()
        ' The good samples fill both slots, in subframe pixels as in
        ' MonitoringLogsAReadingUntilStopped.
        Assert.Equal({"79", "49"}, rows(1).Skip(4).ToArray())
        Assert.Equal({"81", "51"}, rows(2).Skip(4).ToArray())
        ' The summary row is marked by an empty quoted string in column 1.
        Assert.Equal("""""", rows(3)(1))
        Assert.Equal(1, Val(rows(3)(6)), 4)
        ' 33.3% is one failed detection among three exposures: the two good samples plus the faint
        ' one.
        Assert.Equal("33.3%", main.LabelBadReadings.Text)
    End Sub

    ''' <summary>
    ''' Star 2 stands below star 1 and moves as in Sky, so the x difference changes sign between
    ''' the two samples; the motion along and across the pair is still 1 pixel RMS each.
    ''' </summary>
    <Fact>
    Public Sub AVerticalPairSplitsItsMotionAsALevelPairDoes()
        ' Take(6) keeps the six key lines and drops Sky's frames. Star 1 stays at (100, 50), and
        ' star 2 moves from (101, 101) to (99, 99).
        Dim main As MainDisplay = StartProgram(Sky.Take(6).Concat({"100 50 20 101 101 20", "100 50 20 99 99 20"}).ToArray())
        SelectStars(main, 100, 50, 100, 100)
        Monitor(main, FirstReadingDone(main))

        ' The separation is (1, 51) and then (-1, 49), so y varies by 1 along the pair and x by 1
        ' across it, and both RMS columns give 1.
        Dim summary As String() = SummaryRows()(0)
        Assert.Equal(1, Val(summary(6)), 4)
        Assert.Equal(1, Val(summary(7)), 4)
    End Sub

    <Fact>
    Public Sub TheSubframeFollowsTheStarsAfterAReading()
        Dim main As MainDisplay = StartProgram(Sky)
        SelectStars(main, 30, 100, 80, 100)
        Dim lastOfFirstReading As Image = Nothing
        Dim subframe As Size
        Monitor(main, Function()
                          ' The image shown when the first reading ends is stored, and the step
                          ' waits for a newer image, whose size is the subframe chosen from that
                          ' reading.
                          If Not FirstReadingDone(main)() Then Return False
                          If lastOfFirstReading Is Nothing Then lastOfFirstReading = CameraImage()
                          If CameraImage() Is lastOfFirstReading Then Return False
                          subframe = CameraImage().Size
                          Return True
                      End Function)

        ' The mean positions, (30, 100) and (80, 100), plus 50 px on each side within the camera.
        Assert.Equal(New Size(130, 100), subframe)
    End Sub

    <Fact>
    Public Sub AMissingHeaderKeyStopsMonitoring()
        ' Each key is left out in turn, over a freshly started program.
        For Each key As String In {"FOCALLEN", "XPIXSZ", "YPIXSZ"}
            Dim main As MainDisplay = StartProgram(Sky.Where(Function(line) Not line.StartsWith(key)).ToArray())
            SelectStars(main, 30, 100, 80, 100)
            ' This stop step never returns True, so only the header error ends monitoring. The
            ' step stays queued until the next StartProgram clears it.
            Monitor(main, Function() False)

            Assert.Equal(If(key = "FOCALLEN", "Unable to read focal length from exposure - please check MaximDL setup",
                            "Unable to read pixel size from exposure - please check MaximDL setup"), Assert.Single(Messages))
            Assert.Equal("Start Monitoring", main.CommandStartAbort.Text)
            ' The log holds only its header row, so no sample was written.
            Assert.Equal(1, LogRows().Length)
        Next
    End Sub

    <Fact>
    Public Sub TheAirmassComesFromTheAltitude()
        ' At 30 degrees altitude, the logged airmass must be 2.0, the value of 1 / sin 30°.
        Dim main As MainDisplay = StartProgram(Sky.Select(Function(line) line.Replace("OBJCTALT 90", "OBJCTALT 30")).ToArray())
        SelectStars(main, 30, 100, 80, 100)
        Monitor(main, FirstReadingDone(main))
        Assert.Equal(2.0, Val(LogRows()(1)(1)), 6)

        ' Without OBJCTALT, Application does not connect the telescope, so a message asks for a
        ' manual link and the airmass is logged as 1.
        main = StartProgram(Sky.Where(Function(line) Not line.StartsWith("OBJCTALT")).ToArray())
        SelectStars(main, 30, 100, 80, 100)
        Monitor(main, FirstReadingDone(main))
        Assert.Equal("Failed to connect to telescope - please connect MaximDL to telescope manually for automatic airmass measurement", Assert.Single(Messages))
        Assert.Equal("1", LogRows()(1)(1))
    End Sub

End Class
