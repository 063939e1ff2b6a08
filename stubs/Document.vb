' Stand-in for MaxIm DL's Document automation object (see Sky.vb): one exposure of the sky
' file, its header keys and its two stars, in the exposed image's pixels.
Public Class Document
    Private ReadOnly header As Dictionary(Of String, Double)
    Private ReadOnly stars(1, 2) As Double
    Friend ReadOnly Width As Integer
    Friend ReadOnly Height As Integer
    Private newClick As Boolean
    Private buttonUp As Boolean = True
    Private clickX As Short
    Private clickY As Short

    ''' <summary>
    ''' The frame holds x, y and the pixel count of each star, in full-frame pixels; the subframe
    ''' corner at exposure time makes them image pixels.
    ''' </summary>
    Friend Sub New(ByVal keys As Dictionary(Of String, Double), ByVal frame As Double(), ByVal startX As Integer, ByVal startY As Integer, ByVal numX As Integer, ByVal numY As Integer)
        header = keys
        For iStar As Integer = 0 To 1
            stars(iStar, 0) = frame(3 * iStar) - startX
            stars(iStar, 1) = frame(3 * iStar + 1) - startY
            stars(iStar, 2) = frame(3 * iStar + 2)
        Next
        Width = numX
        Height = numY
    End Sub

    ''' <summary>
    ''' This gives the header's value as a Double, or Nothing where the sky file has none.
    ''' </summary>
    Public Function GetFITSKey(ByVal name As String) As Object
        If header.ContainsKey(name) Then Return header(name)
        Return Nothing
    End Function

    ''' <summary>
    ''' There are no dark or flat frames here, so there is nothing to calibrate.
    ''' </summary>
    Public Sub Calibrate()
    End Sub

    ''' <summary>
    ''' Items 6 and 7 are the position of the star nearest to (x, y), and item 12 its number of
    ''' pixels above background.
    ''' </summary>
    Public Function CalcInformation(ByVal x As Double, ByVal y As Double) As Double()
        Dim nearest As Integer = 0
        If (stars(1, 0) - x) ^ 2 + (stars(1, 1) - y) ^ 2 < (stars(0, 0) - x) ^ 2 + (stars(0, 1) - y) ^ 2 Then nearest = 1
        Dim info(12) As Double
        info(6) = stars(nearest, 0)
        info(7) = stars(nearest, 1)
        info(12) = stars(nearest, 2)
        Return info
    End Function

    ''' <summary>
    ''' True once for each press of the mouse on the image: reading it clears it.
    ''' </summary>
    Public ReadOnly Property MouseNewClick As Boolean
        Get
            MouseNewClick = newClick
            newClick = False
        End Get
    End Property

    Public ReadOnly Property MouseUp As Boolean
        Get
            Return buttonUp
        End Get
    End Property

    Public ReadOnly Property MouseX As Short
        Get
            Return clickX
        End Get
    End Property

    Public ReadOnly Property MouseY As Short
        Get
            Return clickY
        End Get
    End Property

    Friend Sub Press(ByVal x As Integer, ByVal y As Integer)
        clickX = CShort(x)
        clickY = CShort(y)
        newClick = True
        buttonUp = False
    End Sub

    Friend Sub Release()
        buttonUp = True
    End Sub

    ''' <summary>
    ''' The image is black, with a white dot at each star.
    ''' </summary>
    Friend Function Picture() As Bitmap
        Dim image As New Bitmap(Math.Max(Width, 1), Math.Max(Height, 1))
        Using g As Graphics = Graphics.FromImage(image)
            g.Clear(Color.Black)
            For iStar As Integer = 0 To 1
                g.FillEllipse(Brushes.White, CSng(stars(iStar, 0) - 2), CSng(stars(iStar, 1) - 2), 5, 5)
            Next
        End Using
        Return image
    End Function
End Class

''' <summary>
''' The Camera Image window shows the latest document, one window pixel to one image pixel, and
''' passes the mouse on to it.
''' </summary>
Friend Class ImageWindow
    Inherits Form

    Private ReadOnly view As New PictureBox
    Private current As Document

    Public Sub New()
        Text = "Camera Image"
        FormBorderStyle = FormBorderStyle.FixedSingle
        view.Dock = DockStyle.Fill
        Controls.Add(view)
        AddHandler view.MouseDown, Sub(sender, e) current.Press(e.X, e.Y)
        AddHandler view.MouseUp, Sub(sender, e) current.Release()
    End Sub

    Friend Sub Display(ByVal doc As Document)
        current = doc
        ClientSize = New Size(doc.Width, doc.Height)
        view.Image = doc.Picture()
        Show()
    End Sub
End Class
