''' <summary>
''' Holds shared values in public module fields and starts the program by creating the main form and
''' running it.
''' </summary>
Module Module1
    Public fMainDisplay As MainDisplay
    Public holeDistance As Single
    Public holeDiameter As Single
    Public wavelength As Single
    Public systemNoise As Single
    Public initialExposure As Single
    Public measurementExposure As Single
    Public samplesPerReading As Short
    Public aborted As Boolean

    <STAThread()>
    Sub Main()
        fMainDisplay = New MainDisplay
        ' Blocks until this form closes, which ends the message loop and the program.
        Application.Run(fMainDisplay)
    End Sub

End Module
