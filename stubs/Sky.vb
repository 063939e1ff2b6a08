' Stand-in for MaxIm DL and its camera: there is no camera or telescope here, so the sky that
' they would see is read from the plain text file named by the environment variable MAXIM_SKY.
' A line "KEY value" sets the camera's size (CameraXSize, CameraYSize) or an image header key
' (FOCALLEN, XPIXSZ, YPIXSZ, OBJCTALT). Any other line, neither blank nor a # comment, is one
' exposure: "x1 y1 n1 x2 y2 n2", each star's full-frame pixel position and its number of pixels
' above background.
Friend Class Sky
    Public ReadOnly Keys As New Dictionary(Of String, Double)
    Public ReadOnly Frames As New List(Of Double())

    ''' <summary>
    ''' This gives Nothing when MAXIM_SKY names no readable file.
    ''' </summary>
    Public Shared Function Read() As Sky
        Dim path As String = Environment.GetEnvironmentVariable("MAXIM_SKY")
        If String.IsNullOrEmpty(path) OrElse Not File.Exists(path) Then Return Nothing
        Dim result As New Sky
        For Each line As String In File.ReadAllLines(path)
            Dim parts As String() = line.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            If parts.Length = 0 OrElse parts(0).StartsWith("#") Then Continue For
            If parts.Length = 2 AndAlso Not IsNumeric(parts(0)) Then
                result.Keys(parts(0)) = Val(parts(1))
            Else
                result.Frames.Add(Array.ConvertAll(parts, Function(part) Val(part)))
            End If
        Next
        Return result
    End Function
End Class
