' Runs a two-star differential image motion seeing monitor through a late-bound camera automation
' object. On load it reads the settings, links the camera and tries to connect the telescope.
' SelectStars takes a full-frame exposure, waits for the user to click two stars, and builds a
' bordered subframe around them. StartMeasuring then repeats batches of subframe exposures until
' the shared aborted flag is set, re-centring the subframe after each batch. Each batch's
' longitudinal and transverse differential motion is turned into r0 and seeing FWHM, written to a
' CSV log and stored in 200-slot history rings that updateDisplay plots.
Partial Friend Class MainDisplay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created once on load and reused by each Setup click.
    ''' </summary>
    Public fSetup As Setup

    Private Const PI As Double = 3.1415926535
    ''' <summary>
    ''' Radians per degree (pi/180), used by CalcAirmass.
    ''' </summary>
    Private Const DEGRAD As Double = 0.0174532925

    ''' <summary>
    ''' Per-sample centroids indexed (star 1..2, sample 1..samplesPerReading), so samplesPerReading
    ''' must not exceed 200; index 0 is not used.
    ''' </summary>
    Private starX(2, 200) As Single
    Private starY(2, 200) As Single
    Private starCursor As Int16
    Private badReadings As Int16
    ''' <summary>
    ''' Per-sample motion along and across the mean star separation, filled for 1..samplesPerReading
    ''' and read by CalcRMS.
    ''' </summary>
    Private longitudeMove(200) As Single
    Private transverseMove(200) As Single
    ''' <summary>
    ''' Circular histories in slots 1..200, advanced by FWHMCursor; slot 0 is zeroed on load but the
    ''' cursor wraps back to 1, so it stays 0.
    ''' </summary>
    Private r0History(200) As Single
    Private FWHMHistory(200) As Single
    ''' <summary>
    ''' Points at the next slot to overwrite, which is also the oldest entry; the newest value is
    ''' one slot behind it, wrapping from 1 to 200.
    ''' </summary>
    Private FWHMCursor As Int16
    Private longRMS As Double
    Private transRMS As Double
    Private starsSelected As Boolean
    ''' <summary>
    ''' Reference star positions relative to the top-left of the current subframe (xMin, yMin), not
    ''' to the full sensor.
    ''' </summary>
    Private starOriginX(2) As Single
    Private starOriginY(2) As Single
    Private frameBorder As Int16
    ''' <summary>
    ''' Current subframe bounds in full-sensor pixels; Int16 is wide enough for the 30000 sentinels
    ''' used while searching.
    ''' </summary>
    Private xMin As Int16
    Private xMax As Int16
    Private yMin As Int16
    Private yMax As Int16
    Private rings(2) As Int16
    Private MaximApp
    Private cam

    Function Sec(ByRef X As Double) As Double
        Return (1.0 / System.Math.Cos(X))
    End Function
    ''' <summary>
    ''' Treats the sky as plane-parallel, so airmass is sec(zenith distance); for example, altitude
    ''' 30 gives Z = 60 and airmass 2.0, and values grow without limit toward the horizon.
    ''' </summary>
    Function CalcAirmass(ByRef altitude As Double) As Double
        'Note observing zenith distance is Z = 90 - A
        'Airmass = Sec(Z)
        CalcAirmass = Sec((90 - altitude) * DEGRAD)
    End Function
    ''' <summary>
    ''' Averages elements 1..n and ignores index 0; n of zero gives a non-finite value rather than
    ''' an exception, because the division is floating point.
    ''' </summary>
    Private Function CalcMean(ByRef X As Object(), ByRef n As Int16) As Single
        Dim Total As Double
        Dim i As Int16

        Total = 0
        For i = 1 To n
            Total = Total + X(i)
        Next i
        CalcMean = Total / n

    End Function

    ''' <summary>
    ''' Root mean square about zero, not about the sample mean, over elements 1..n; StartMeasuring
    ''' passes motions measured against the batch-averaged separation, so these act as deviations.
    ''' </summary>
    Private Function CalcRMS(ByRef X As Object, ByRef n As Int16) As Single
        Dim Total As Double
        Dim i As Int16

        Total = 0
        For i = 1 To n
            Total = Total + X(i) ^ 2
        Next i
        CalcRMS = Math.Pow((Total / n), 0.5)

    End Function

    ''' <summary>
    ''' Truncates rather than rounds, because Int floors; for example, 2.349 to 2 places gives
    ''' Int(234.9) / 100 = 2.34, and negative values move further from zero.
    ''' </summary>
    Private Function Round(ByVal value As Double, ByRef places As Int16) As Double
        Return Int(value * 10 ^ places) / 10 ^ places
    End Function

    ''' <summary>
    ''' Copies the persisted settings into the variables used by exposure timing and the r0 formula.
    ''' </summary>
    Public Sub LoadConfig()
        holeDistance = My.Settings.holeDistance
        holeDiameter = My.Settings.holeDiameter
        wavelength = My.Settings.wavelength
        systemNoise = My.Settings.systemNoise
        initialExposure = My.Settings.initialExposure
        measurementExposure = My.Settings.measurementExposure
        samplesPerReading = My.Settings.samplesPerReading
    End Sub

    ''' <summary>
    ''' Runs after the setup dialog closes, so values left in these variables are persisted for the
    ''' next start.
    ''' </summary>
    Public Sub SaveConfig()

        My.Settings.holeDistance = holeDistance
        My.Settings.holeDiameter = holeDiameter
        My.Settings.wavelength = wavelength
        My.Settings.systemNoise = systemNoise
        My.Settings.initialExposure = initialExposure
        My.Settings.measurementExposure = measurementExposure
        My.Settings.samplesPerReading = samplesPerReading
        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Recentres the subframe on the updated star origins, which are still relative to the old
    ''' subframe. Each origin is first made absolute by adding the old xMin or yMin. New bounds are
    ''' then found with the border added and clamped to the sensor, and the origins are shifted into
    ''' the new frame. For example, old xMin 100 and origin 60 give absolute 160; if the new xMin is
    ''' 110, the origin becomes 60 + (100 - 110) = 50.
    ''' </summary>
    Public Sub UpdateSubframe()
        Dim iStar As Int16
        Try
            Dim origXMin As Int16
            Dim origXMax As Int16
            Dim origYMin As Int16
            Dim origYMax As Int16
            origXMin = xMin
            origXMax = xMax
            origYMin = yMin
            origYMax = yMax

            ' Sentinels ensure the first star always replaces them.
            xMin = 30000
            yMin = 30000
            xMax = -30000
            yMax = -30000
            For iStar = 1 To 2
                If origXMin + starOriginX(iStar) < xMin Then xMin = origXMin + starOriginX(iStar)
                ' Both max tests offset by the old minimum too, since origins are relative to the
                ' top-left corner.
                If origXMin + starOriginX(iStar) > xMax Then xMax = origXMin + starOriginX(iStar)
                If origYMin + starOriginY(iStar) < yMin Then yMin = origYMin + starOriginY(iStar)
                If origYMin + starOriginY(iStar) > yMax Then yMax = origYMin + starOriginY(iStar)
            Next iStar

            'Add borders and check for frame limits
            xMin = xMin - frameBorder
            xMax = xMax + frameBorder
            yMin = yMin - frameBorder
            yMax = yMax + frameBorder
            ' Clamps the bordered box to the sensor so that StartX/NumX stay within the camera
            ' size.
            If xMin < 0 Then xMin = 0

            If xMax > cam.CameraXSize Then xMax = cam.CameraXSize
            If yMin < 0 Then yMin = 0
            If yMax > cam.CameraYSize Then yMax = cam.CameraYSize

            ' Applies the shift by the difference of old and new minimums, which keeps each origin
            ' at the same sky position inside the moved frame.
            starOriginX(1) = starOriginX(1) + (origXMin - xMin)
            starOriginY(1) = starOriginY(1) + (origYMin - yMin)
            starOriginX(2) = starOriginX(2) + (origXMin - xMin)
            starOriginY(2) = starOriginY(2) + (origYMin - yMin)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            MessageBox.Show("Stack Trace: " & vbCrLf & ex.StackTrace)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Leaves the stars, subframe and origins ready for StartMeasuring, and sets starsSelected so
    ''' that updateDisplay can enable the Start button. The Start button stays disabled until then,
    ''' because this method reactivates only Select and Setup.
    ''' </summary>
    Public Sub SelectStars()
        Dim iStar As Int16
        Dim theStar
        Dim theDoc As MaxIm.Document
        Dim mouseX As Int16
        Dim mouseY As Int16
        Try
            'Deactivate controls until star selection is completed
            CommandSelect.Enabled = False
            CommandSetup.Enabled = False
            CommandStartAbort.Enabled = False

            ' A full-frame exposure lets the user pick stars anywhere on the sensor; the subframe
            ' is set afterwards.
            cam.SetFullFrame()
            cam.Expose(initialExposure, 1)

            ' Polls with DoEvents so the form stays responsive while the exposure completes.
            While Not cam.ImageReady
                Sleep(100)
                System.Windows.Forms.Application.DoEvents()
            End While
            theDoc = cam.Document
            ' Calibration failures are swallowed so that a missing calibration set does not stop
            ' star selection.
            Try
                theDoc.Calibrate()
            Catch
                'ignore calibration errors
            End Try

            ' 50-pixel margin around the two stars, leaving room for image motion and drift
            ' between re-centrings.
            frameBorder = 50
            xMin = 30000
            yMin = 30000
            xMax = -30000
            yMax = -30000

            For iStar = 1 To 2
                ' First waits for a new click with the button held down, then waits for release,
                ' so each star needs one full press-and-release.
                While theDoc.MouseNewClick = 0 Or theDoc.MouseUp
                    System.Windows.Forms.Application.DoEvents()
                End While
                While Not theDoc.MouseUp
                    System.Windows.Forms.Application.DoEvents()
                End While

                Beep()
                mouseX = theDoc.MouseX
                mouseY = theDoc.MouseY
                ' The returned array's elements 6 and 7 are used as the star's X and Y in
                ' full-frame pixels.
                theStar = theDoc.CalcInformation(mouseX, mouseY)
                starOriginX(iStar) = theStar(6)
                starOriginY(iStar) = theStar(7)
                If theStar(6) < xMin Then xMin = theStar(6)
                If theStar(6) > xMax Then xMax = theStar(6)
                If theStar(7) < yMin Then yMin = theStar(7)
                If theStar(7) > yMax Then yMax = theStar(7)
            Next iStar

            'Add borders and check for frame limits
            xMin = xMin - frameBorder
            xMax = xMax + frameBorder
            yMin = yMin - frameBorder
            yMax = yMax + frameBorder
            If xMin < 0 Then xMin = 0
            If xMax > cam.CameraXSize Then xMax = cam.CameraXSize
            If yMin < 0 Then yMin = 0
            If yMax > cam.CameraYSize Then yMax = cam.CameraYSize

            'Adjust centres to starXMin=0,starYMin=0
            starOriginX(1) = starOriginX(1) - xMin
            starOriginY(1) = starOriginY(1) - yMin
            starOriginX(2) = starOriginX(2) - xMin
            starOriginY(2) = starOriginY(2) - yMin

            'Reactivate controls
            CommandSelect.Enabled = True
            CommandSetup.Enabled = True

            starsSelected = True
            updateDisplay()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            MessageBox.Show("Stack Trace: " & vbCrLf & ex.StackTrace)
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Runs on the UI thread inside the Start click, using DoEvents so that a second click can set
    ''' aborted and end the loop. Each pass of the outer loop is one batch. It takes
    ''' samplesPerReading good frames, averages the star positions into new origins, and re-centres
    ''' the subframe. It then derives r0 and FWHM from the RMS differential motion, logs them, and
    ''' advances the history cursor.
    ''' </summary>
    Public Sub StartMeasuring()
        'Calculating r0
        Dim airmass As Double
        Dim focalLength As Single
        Dim pixelSize As Single
        Dim theStar
        Dim theDoc As MaxIm.Document
        Dim iStar As Int16
        Dim pixelCount(2) As Single
        Dim alpha1 As Double
        Dim alpha2 As Double
        Dim delta As Double
        Dim sigmaL As Double
        Dim sigmaT As Double
        Dim D1 As Single
        Dim D2 As Single
        Dim logfile As Int16 'Measurements file
        Dim r0 As Double
        Dim angleSize As Double
        Dim FWHM As Double
        Dim x1 As Single
        Dim x2 As Single
        Dim y1 As Single
        Dim y2 As Single
        Dim separation As Single
        Dim angle As Double
        Dim longAngle As Double
        Dim transAngle As Double
        Dim transR0 As Double
        Dim longR0 As Double
        Try
            ' Restricts readout to the subframe chosen in SelectStars, so centroids come back in
            ' subframe coordinates like starOriginX/Y.
            cam.StartX = xMin
            cam.NumX = xMax - xMin
            cam.StartY = yMin
            cam.NumY = yMax - yMin

            logfile = FreeFile()
            ' OpenMode.Output truncates, so each Start begins a fresh log in the Documents folder;
            ' the header names the ten CSV columns that both row types fill.
            FileOpen(logfile, My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\RawStarMeasurements.csv", OpenMode.Output)
            Write(logfile, "Local Time")
            Write(logfile, "Airmass")
            Write(logfile, "X1")
            Write(logfile, "Y1")
            Write(logfile, "X2")
            Write(logfile, "Y2")
            Write(logfile, "sigma-l")
            Write(logfile, "sigma-t")
            Write(logfile, "r0")
            WriteLine(logfile, "FWHM")
            ' Ring radius starts at 100 pixels and is capped at half the star separation; for
            ' example, a 120-pixel separation gives 60, with the other two radii at 6 and 12.
            rings(0) = 100
            separation = (((starOriginX(2) - starOriginX(1)) ^ 2 + (starOriginY(2) - starOriginY(1)) ^ 2) ^ 0.5)
            If rings(0) > (separation / 2) Then rings(0) = separation / 2
            rings(1) = rings(0) / 10
            rings(2) = rings(0) / 5

            aborted = False
            While aborted = False
                ' Checked once per batch; on disconnect the log is closed and measuring ends
                ' without an exception.
                If Not cam.LinkEnabled Then
                    MsgBox("Camera disconnected.")
                    FileClose(logfile)
                    Exit Sub
                End If
                ' Shown before badReadings is reset, so the display reports the batch just
                ' finished.
                updateDisplay()
                badReadings = 0
                For starCursor = 1 To samplesPerReading
                    cam.Expose(measurementExposure, 1)
                    ' Also exits the wait on abort, so Stop takes effect mid-exposure.
                    While (Not cam.ImageReady) And (aborted = False)
                        Sleep(100)
                        System.Windows.Forms.Application.DoEvents()
                    End While
                    If aborted = True Then
                        FileClose(logfile)
                        Exit Sub
                    End If
                    theDoc = cam.Document
                    Try
                        theDoc.Calibrate()
                    Catch
                        'ignore calibration errors
                    End Try

                    ' OBJCTALT comes from the telescope connection; without it airmass defaults to
                    ' 1, so no zenith correction is applied.
                    theStar = theDoc.GetFITSKey("OBJCTALT")
                    If IsNothing(theStar) Then
                        airmass = 1
                    Else
                        airmass = CalcAirmass(CDbl(theStar))
                    End If

                    ' Focal length and pixel size are required for the pixel-to-angle scale, so
                    ' the run stops if either is missing.
                    theStar = theDoc.GetFITSKey("FOCALLEN")
                    If IsNothing(theStar) Then
                        MsgBox("Unable to read focal length from exposure - please check MaximDL setup")
                        FileClose(logfile)
                        Exit Sub
                    Else
                        focalLength = theStar
                    End If
                    theStar = theDoc.GetFITSKey("XPIXSZ")
                    If IsNothing(theStar) Then
                        MsgBox("Unable to read pixel size from exposure - please check MaximDL setup")
                        FileClose(logfile)
                        Exit Sub
                    Else
                        pixelSize = theStar
                    End If
                    theStar = theDoc.GetFITSKey("YPIXSZ")
                    If IsNothing(theStar) Then
                        MsgBox("Unable to read pixel size from exposure - please check MaximDL setup")
                        FileClose(logfile)
                        Exit Sub
                    Else
                        ' X and Y pixel sizes are averaged into one scale; for example, 9 and 9.5
                        ' give 9.25.
                        pixelSize = (pixelSize + CSng(theStar)) / 2
                    End If

                    For iStar = 1 To 2
                        theStar = theDoc.CalcInformation(starOriginX(iStar), starOriginY(iStar))
                        pixelCount(iStar) = theStar(12) ' Number of pixels that have counts above background
                        starX(iStar, starCursor) = theStar(6)
                        starY(iStar, starCursor) = theStar(7)
                    Next iStar

                    ' Fewer than 10 pixels above background for either star rejects the frame.
                    ' Decrementing the loop counter makes Next retry the same sample slot, so a
                    ' batch always ends with samplesPerReading good samples, however many frames
                    ' that takes.
                    If (pixelCount(1) < 10) Or (pixelCount(2) < 10) Then
                        badReadings = badReadings + 1
                        starCursor = starCursor - 1
                    Else
                        ' Sample rows fill the first six columns only.
                        Write(logfile, Now)
                        Write(logfile, airmass)
                        Write(logfile, starX(1, starCursor))
                        Write(logfile, starY(1, starCursor))
                        Write(logfile, starX(2, starCursor))
                        WriteLine(logfile, starY(2, starCursor))

                        LabelStar1Coords.Text = Int(starX(1, starCursor)) & "," & Int(starY(1, starCursor))
                        LabelStar2Coords.Text = Int(starX(2, starCursor)) & "," & Int(starY(2, starCursor))
                        ' Shows how far each star has moved from its reference position, in pixels
                        ' truncated to 0.1.
                        LabelStar1Moved.Text = Round((((starX(1, starCursor) - starOriginX(1)) ^ 2 + (starY(1, starCursor) - starOriginY(1)) ^ 2) ^ 0.5), 1)
                        LabelStar2Moved.Text = Round((((starX(2, starCursor) - starOriginX(2)) ^ 2 + (starY(2, starCursor) - starOriginY(2)) ^ 2) ^ 0.5), 1)
                    End If
                Next starCursor

                ' The batch mean of each star's position becomes its new origin, which tracks slow
                ' drift between batches.
                alpha1 = 0
                For iStar = 1 To samplesPerReading
                    alpha1 = alpha1 + starX(1, iStar)
                Next iStar
                starOriginX(1) = alpha1 / samplesPerReading
                alpha1 = 0
                For iStar = 1 To samplesPerReading
                    alpha1 = alpha1 + starY(1, iStar)
                Next iStar
                starOriginY(1) = alpha1 / samplesPerReading
                alpha1 = 0
                For iStar = 1 To samplesPerReading
                    alpha1 = alpha1 + starX(2, iStar)
                Next iStar
                starOriginX(2) = alpha1 / samplesPerReading
                alpha1 = 0
                For iStar = 1 To samplesPerReading
                    alpha1 = alpha1 + starY(2, iStar)
                Next iStar
                starOriginY(2) = alpha1 / samplesPerReading

                ' The new subframe takes effect on the next batch. The separation vectors below
                ' are differences between the two stars, so a common shift of origins does not
                ' change them.
                UpdateSubframe()
                cam.StartX = xMin
                cam.NumX = xMax - xMin
                cam.StartY = yMin
                cam.NumY = yMax - yMin

                ' Splits each sample's separation vector against the batch mean vector. D1 - D2
                ' cos(delta) is the change along the mean axis, and D2 sin(delta) the change
                ' across it. For example, mean (100,0) and sample (101,2) give D1 = 100, D2 ≈
                ' 101.02 and delta ≈ 0.0198, so the longitudinal value is about -1 and the
                ' transverse value about 2.
                For iStar = 1 To samplesPerReading
                    x1 = starOriginX(2) - starOriginX(1)
                    y1 = starOriginY(2) - starOriginY(1)
                    x2 = starX(2, iStar) - starX(1, iStar)
                    y2 = starY(2, iStar) - starY(1, iStar)
                    D1 = (x1 ^ 2 + y1 ^ 2) ^ 0.5
                    D2 = (x2 ^ 2 + y2 ^ 2) ^ 0.5
                    alpha1 = Math.Atan2(y1, x1)
                    alpha2 = Math.Atan2(y2, x2)
                    delta = alpha2 - alpha1
                    longitudeMove(iStar) = D1 - D2 * Math.Cos(delta)
                    transverseMove(iStar) = D2 * Math.Sin(delta)
                Next iStar

                longRMS = CalcRMS(longitudeMove, samplesPerReading)
                transRMS = CalcRMS(transverseMove, samplesPerReading)

                ' Doubled longitudinal and transverse response coefficients for the given hole
                ' diameter and spacing, each divided by 1000 first. In Visual Basic, / is floating
                ' point, so 1/3 and 1/2 are real exponents.
                sigmaL = 2 * (0.179 * ((holeDiameter / 1000) ^ (-(1 / 3))) - 0.0968 * ((holeDistance / 1000) ^ (-(1 / 3))))
                sigmaT = 2 * (0.179 * ((holeDiameter / 1000) ^ (-(1 / 3))) - 0.145 * ((holeDistance / 1000) ^ (-(1 / 3))))
                ' Angle per pixel in radians, after converting the pixel size from micrometres and
                ' the focal length from millimetres to metres; for example, 9 and 2000 give about
                ' 4.5e-6 rad, roughly 0.93 arcsec.
                angle = Math.Atan((pixelSize / 1000000) / (focalLength / 1000))
                longAngle = longRMS * angle
                transAngle = transRMS * angle
                ' Inverts variance = K * sqrt(airmass) * lambda^2 * r0^(-5/3) for r0, giving the
                ' power -0.6; both axes are averaged below.
                longR0 = ((longAngle ^ 2 / (sigmaL * airmass ^ (1 / 2) * (wavelength / 1000000) ^ 2)) ^ -0.6)
                transR0 = ((transAngle ^ 2 / (sigmaT * airmass ^ (1 / 2) * (wavelength / 1000000) ^ 2)) ^ -0.6)
                r0 = (transR0 + longR0) / 2
                ' For example, a wavelength term of 0.5e-6 and r0 of 0.1 give 4.9e-6 rad, about
                ' 1.01 arcsec.
                angleSize = 0.98 * (wavelength / 1000000) / r0 'Seeing FWHM in radians
                FWHM = 3600 * angleSize * 180 / PI 'Convert FWHM to arcseconds
                ' Writes the newest result at the cursor before it advances, so updateDisplay
                ' finds it one slot behind FWHMCursor.
                FWHMHistory(FWHMCursor) = FWHM
                r0History(FWHMCursor) = r0

                ' Summary rows leave columns 2 to 6 blank, so the RMS, r0 and FWHM values line up
                ' under the last four header columns.
                Write(logfile, Now)
                Write(logfile, "")
                Write(logfile, "")
                Write(logfile, "")
                Write(logfile, "")
                Write(logfile, "")
                Write(logfile, longRMS)
                Write(logfile, transRMS)
                Write(logfile, r0)
                WriteLine(logfile, FWHM)

                FWHMCursor = FWHMCursor + 1
                ' Wraps to 1, not 0, keeping the ring in slots 1..200.
                If (FWHMCursor > 200) Then FWHMCursor = 1
            End While
            FileClose(logfile)

        Catch ex As Exception
            FileClose(logfile)
            MessageBox.Show(ex.Message)
            MessageBox.Show("Stack Trace: " & vbCrLf & ex.StackTrace)
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Clearing starsSelected first makes the display disable Start while a new selection is in
    ''' progress.
    ''' </summary>
    Private Sub CommandSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandSelect.Click
        starsSelected = False
        SelectStars()
    End Sub

    Private Sub MainDisplay_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            fSetup = New Setup()
            LoadConfig()
            ' Late-bound automation objects created by ProgID, so calls on them are resolved at
            ' run time.
            MaximApp = CreateObject("MaxIm.Application")
            cam = CreateObject("MaxIm.CCDCamera")

            ' If linking fails, loading stops early and the rest of the state is left
            ' uninitialised.
            cam.LinkEnabled = True
            If Not cam.LinkEnabled Then
                MsgBox("Failed to start camera.")
                Exit Sub
            End If
            cam.DisableAutoShutdown = True
            starsSelected = False
            ' Clears the histories (slots 0..200) so the first plots and labels show zero.
            FWHMCursor = 0
            Do
                r0History(FWHMCursor) = 0
                FWHMHistory(FWHMCursor) = 0
                FWHMCursor += 1
            Loop Until FWHMCursor > 200
            starCursor = 0
            Do
                starOriginX(1) = 0
                starOriginY(1) = 0
                starOriginX(2) = 0
                starOriginY(2) = 0
                starCursor += 1
            Loop Until starCursor > 200
            ' Both cursors start at 1 to match the 1-based sample and history slots.
            FWHMCursor = 1
            starCursor = 1
            longRMS = 0
            transRMS = 0
            badReadings = 0
            ' True means idle; the Start handler reads this to decide whether to start or stop.
            aborted = True
            updateDisplay()
            Try
                MaximApp.TelescopeConnected = True
            Catch
                'ignore
            End Try
            ' Failure only warns, because StartMeasuring falls back to airmass 1 when the altitude
            ' keyword is absent.
            If Not MaximApp.TelescopeConnected Then
                MsgBox("Failed to connect to telescope - please connect MaximDL to telescope manually for automatic airmass measurement")
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            MessageBox.Show("Stack Trace: " & vbCrLf & ex.StackTrace)
            Throw ex
        End Try
    End Sub

    Private Sub CommandSetup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandSetup.Click
        fSetup.ShowDialog()
        SaveConfig()
    End Sub
    ''' <summary>
    ''' Works as a toggle through re-entrancy. When idle, it starts and blocks inside
    ''' StartMeasuring. A second click, delivered by DoEvents, finds aborted False, skips the If and
    ''' sets aborted True, which ends the running loop. When StartMeasuring returns, the first call
    ''' resets the controls again.
    ''' </summary>
    Private Sub CommandStartAbort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandStartAbort.Click
        If aborted = True Then
            CommandStartAbort.Text = "Stop Monitoring"
            CommandSelect.Enabled = False
            CommandSetup.Enabled = False
            aborted = False
            StartMeasuring()
        End If
        CommandStartAbort.Text = "Start Monitoring"
        CommandSelect.Enabled = True
        CommandSetup.Enabled = True
        aborted = True
    End Sub

    Private Sub CommandAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandAbout.Click
        MsgBox("Seeing Monitor by John Belsator (seeing.monitor@mail.example) - Version " & _
            System.Reflection.Assembly.GetExecutingAssembly.GetCustomAttributes(GetType(System.Reflection.AssemblyFileVersionAttribute), False)(0).Version.ToString())
    End Sub

    ''' <summary>
    ''' Redraws the FWHM chart from the history ring and refreshes the labels; called on load, after
    ''' star selection and at the start of each batch.
    ''' </summary>
    Public Sub updateDisplay()
        Try
            Dim maxY As Single
            Dim Y1 As Int16
            Dim iFWHM As Int16
            Dim X1 As Int16
            Dim X2 As Int16
            Dim Y2 As Int16
            Dim gridValue As Single
            Dim offset As Int16
            Dim fill As SolidBrush
            Dim font1 As Font
            Dim g As Graphics
            Dim solidPen As Pen
            Dim redPen As Pen

            'Activate or deactivate start button and select button based on state
            If starsSelected = False Then
                CommandStartAbort.Enabled = False
            Else
                CommandStartAbort.Enabled = True
            End If

            'Find max FWHM
            maxY = 1
            For iFWHM = 0 To 200
                If FWHMHistory(iFWHM) > maxY Then maxY = Int(FWHMHistory(iFWHM) * 2 + 1) / 2
            Next

            'Put axes on picture and draw history of seeing FWHM
            If PictureFWHM.Image IsNot Nothing Then PictureFWHM.Image.Dispose()
            PictureFWHM.Image = New Bitmap(PictureFWHM.ClientSize.Width, PictureFWHM.ClientSize.Height)
            g = Graphics.FromImage(PictureFWHM.Image)
            solidPen = New Pen(Color.Black)
            redPen = New Pen(Color.Red)
            ' The plot area spans x 22..223 and y 5..75, giving 200 columns for the 200 history
            ' slots and 70 pixels of height.
            g.DrawLine(solidPen, 22, 5 + 70, 223, 5 + 70) 'Main X axis
            g.DrawLine(solidPen, 22, 5, 22, 5 + 70) 'Left Y axis 
            g.DrawLine(solidPen, 223, 5, 223, 5 + 70) 'Right Y axis 

            g.TextRenderingHint = Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
            font1 = Label1.Font
            fill = New SolidBrush(Color.Black)
            PictureFWHM.ForeColor = Color.Black
            g.DrawString(maxY, font1, fill, 0, 0)
            g.DrawString(0, font1, fill, 0, 0 + 60 + 5)
            g.DrawString(maxY, font1, fill, 5 + 224, 0)
            g.DrawString(0, font1, fill, 5 + 224, 0 + 60 + 5)

            'Draw X gridlines and labels
            For gridValue = 0 To maxY Step 0.5
                Y1 = 70 - gridValue * 70 / maxY
                If (gridValue = Int(gridValue)) Then
                    offset = 4
                Else
                    offset = 2
                End If
                g.DrawLine(solidPen, 22 - offset, 5 + Y1, 22, 5 + Y1) 'LHS tick
                g.DrawLine(solidPen, 223, 5 + Y1, 223 + offset, 5 + Y1) 'RHS tick
            Next

            'Draw in the FWHM in red
            iFWHM = FWHMCursor
            X1 = 1
            Y1 = 70 - (FWHMHistory(iFWHM)) * 70 / maxY
            For X2 = 1 To 200
                Y2 = 70 - (FWHMHistory(iFWHM)) * 70 / maxY
                g.DrawLine(redPen, 22 + X1, 5 + Y1, 22 + X2, 5 + Y2)
                X1 = X2
                Y1 = Y2
                iFWHM += 1
                If iFWHM > 200 Then iFWHM = iFWHM - 200
            Next X2
            g.Dispose()
            solidPen.Dispose()
            redPen.Dispose()
            fill.Dispose()

            'Display the current seeing values
            LabelSeeingFWHM.Text = Round(FWHMHistory(If(FWHMCursor = 1, 200, FWHMCursor - 1)), 2) & " arcsecs"
            LabelSeeingR0.Text = Round(r0History(If(FWHMCursor = 1, 200, FWHMCursor - 1)) * 100, 0) & " cm"
            LabelLongDev.Text = Round(longRMS, 2)
            LabelTransDev.Text = Round(transRMS, 2)
            ' Rejected frames as a share of all frames in the last batch; for example, 2 bad with
            ' 10 samples gives 16.6% after truncation.
            LabelBadReadings.Text = Round(100 * badReadings / (badReadings + samplesPerReading), 1) & "%"

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            MessageBox.Show("Stack Trace: " & vbCrLf & ex.StackTrace)
            Throw ex
        End Try
    End Sub

End Class
