' The program's forms share Module1's state and one display, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program as a user would: its own buttons, clicks in the Camera Image window, and
''' answers to its message boxes. Timers do what must happen while the program waits in a loop or
''' a dialog: one runs the steps, the other answers the message boxes, which may open during a step.
''' </summary>
Friend Module Ui
    ''' <summary>
    ''' A 300 x 200 camera at 1000 mm with 9 um pixels, looking straight up (airmass 1) at two
    ''' stars. Star 2 sits at (+1, +1) and then (-1, -1) from its mean, so that each reading of
    ''' two samples has a longitudinal and a transverse RMS of 1 pixel.
    ''' </summary>
    Public ReadOnly Sky As String() = {"CameraXSize 300", "CameraYSize 200", "FOCALLEN 1000", "XPIXSZ 9", "YPIXSZ 9", "OBJCTALT 90",
        "30 100 20 81 101 20", "30 100 20 79 99 20"}

    ''' <summary>
    ''' The texts of the message boxes that the timer closed, in order.
    ''' </summary>
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly steps As New Queue(Of Func(Of Boolean))
    Private WithEvents ticker As Timer
    Private WithEvents answerer As Timer
    Private deadline As Date

    ''' <summary>
    ''' This starts the program as Module1.Main does, over a sky file of these lines, or with no
    ''' sky file when none are given.
    ''' </summary>
    Function StartProgram(ByVal ParamArray skyLines As String()) As MainDisplay
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            f.Dispose()
        Next
        Messages.Clear()
        steps.Clear()
        Dim skyFile As String = Path.Combine(Path.GetTempPath(), "seeing-monitor-test-sky.txt")
        File.Delete(skyFile)
        If skyLines.Length > 0 Then File.WriteAllLines(skyFile, skyLines)
        Environment.SetEnvironmentVariable("MAXIM_SKY", skyFile)
        deadline = Date.UtcNow.AddSeconds(60)
        If ticker Is Nothing Then
            ticker = New Timer With {.Interval = 20}
            answerer = New Timer With {.Interval = 20}
        End If
        ticker.Start()
        answerer.Start()
        fMainDisplay = New MainDisplay
        fMainDisplay.Show()
        Return fMainDisplay
    End Function

    ''' <summary>
    ''' Each step runs on the timer until it returns True; then the next one runs.
    ''' </summary>
    Sub Later(ByVal ParamArray actions As Func(Of Boolean)())
        For Each action As Func(Of Boolean) In actions
            steps.Enqueue(action)
        Next
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles ticker.Tick
        If steps.Count > 0 AndAlso steps.Peek()() Then steps.Dequeue()
    End Sub

    Private Sub Answerer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles answerer.Tick
        If Date.UtcNow > deadline Then
            answerer.Stop()
            Throw New TimeoutException("The program did not get through its steps in time.")
        End If
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text IsNot Nothing AndAlso f.Visible Then
                Messages.Add(CStr(text.GetValue(f)))
                f.Close()
            End If
        Next
    End Sub

    Function OpenForm(ByVal title As String) As Form
        Return Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.Text = title)
    End Function

    ''' <summary>
    ''' The image that the Camera Image window shows, or Nothing before the first.
    ''' </summary>
    Function CameraImage() As Image
        Dim window As Form = OpenForm("Camera Image")
        If window Is Nothing Then Return Nothing
        Return CType(window.Controls(0), PictureBox).Image
    End Function

    Private Function Mouse(ByVal handler As String, ByVal x As Integer, ByVal y As Integer) As Boolean
        Dim window As Form = OpenForm("Camera Image")
        If window Is Nothing Then Return False
        GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(window.Controls(0), {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
        Return True
    End Function

    ''' <summary>
    ''' Select Stars, with a click near each star of the full-frame image.
    ''' </summary>
    Sub SelectStars(ByVal main As MainDisplay, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        initialExposure = 0.01
        Later(Function() Mouse("OnMouseDown", x1, y1), Function() Mouse("OnMouseUp", x1, y1),
              Function() Mouse("OnMouseDown", x2, y2), Function() Mouse("OnMouseUp", x2, y2))
        main.CommandSelect.PerformClick()
    End Sub

    ''' <summary>
    ''' Start Monitoring, then Stop Monitoring once stopWhen is True. Each reading has two samples.
    ''' </summary>
    Sub Monitor(ByVal main As MainDisplay, ByVal stopWhen As Func(Of Boolean))
        samplesPerReading = 2
        measurementExposure = 0.01
        Later(Function()
                  If Not stopWhen() Then Return False
                  main.CommandStartAbort.PerformClick()
                  Return True
              End Function)
        main.CommandStartAbort.PerformClick()
    End Sub

    Function FirstReadingDone(ByVal main As MainDisplay) As Func(Of Boolean)
        Return Function() main.LabelSeeingFWHM.Text <> "0 arcsecs"
    End Function

    ''' <summary>
    ''' The rows of RawStarMeasurements.csv, split at commas; row 0 is the header.
    ''' </summary>
    Function LogRows() As String()()
        Dim log As String = Path.Combine(FileIO.SpecialDirectories.MyDocuments, "RawStarMeasurements.csv")
        Return File.ReadAllLines(log).Select(Function(line) line.Split(","c)).ToArray()
    End Function

    Function SummaryRows() As String()()
        Return LogRows().Where(Function(row) row(1) = """""").ToArray()
    End Function
End Module
