' Stand-in for MaxIm DL's CCDCamera automation object (see Sky.vb): each exposure is the next
' frame of the sky file, back to the first after the last.
Public Class CCDCamera
    Private theSky As Sky
    Private frameIndex As Integer = -1
    Private exposed As Document
    Private readyAt As Date
    Private window As ImageWindow

    Public Property DisableAutoShutdown As Boolean
    Public Property StartX As Integer
    Public Property StartY As Integer
    Public Property NumX As Integer
    Public Property NumY As Integer

    ''' <summary>
    ''' Set True, the camera links only when the sky file can be read.
    ''' </summary>
    Public Property LinkEnabled As Boolean
        Get
            Return theSky IsNot Nothing
        End Get
        Set(value As Boolean)
            theSky = If(value, Sky.Read(), Nothing)
        End Set
    End Property

    Public ReadOnly Property CameraXSize As Integer
        Get
            Return CInt(theSky.Keys("CameraXSize"))
        End Get
    End Property

    Public ReadOnly Property CameraYSize As Integer
        Get
            Return CInt(theSky.Keys("CameraYSize"))
        End Get
    End Property

    Public Sub SetFullFrame()
        StartX = 0
        StartY = 0
        NumX = CameraXSize
        NumY = CameraYSize
    End Sub

    ''' <summary>
    ''' The image is ready once duration seconds have passed. The light argument is not used.
    ''' </summary>
    Public Sub Expose(ByVal duration As Double, ByVal light As Integer)
        frameIndex = (frameIndex + 1) Mod theSky.Frames.Count
        exposed = New Document(theSky.Keys, theSky.Frames(frameIndex), StartX, StartY, NumX, NumY)
        readyAt = Date.UtcNow.AddSeconds(duration)
    End Sub

    Public ReadOnly Property ImageReady As Boolean
        Get
            Return exposed IsNot Nothing AndAlso Date.UtcNow >= readyAt
        End Get
    End Property

    ''' <summary>
    ''' Taking the document shows its image in the Camera Image window.
    ''' </summary>
    Public ReadOnly Property Document As Document
        Get
            If window Is Nothing Then window = New ImageWindow()
            window.Display(exposed)
            Return exposed
        End Get
    End Property
End Class
