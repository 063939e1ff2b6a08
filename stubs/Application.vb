' Stand-in for MaxIm DL's Application automation object (see Sky.vb): the telescope it links to
' is only the altitude that the sky file gives.
Public Class Application
    Private connected As Boolean

    ''' <summary>
    ''' Set True, this connects only when the sky file gives OBJCTALT.
    ''' </summary>
    Public Property TelescopeConnected As Boolean
        Get
            Return connected
        End Get
        Set(value As Boolean)
            Dim theSky As Sky = Sky.Read()
            connected = value AndAlso theSky IsNot Nothing AndAlso theSky.Keys.ContainsKey("OBJCTALT")
        End Set
    End Property
End Class
