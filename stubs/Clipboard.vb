' Stand-in for the Windows clipboard, built into the program only off Windows: the members
' that ImageSave calls. Mono's X11 clipboard gives no image back after SetImage, so the image is
' held here. It saves through a managed FileStream, because Image.Save with a path goes to
' libgdiplus, which MONO_IOMAP does not reach.
Friend Class Clipboard
    Implements IDisposable

    Private Shared HeldImage As Image

    Public Shared Sub SetImage(image As Image)
        HeldImage = image
    End Sub

    Public Shared Function GetImage() As Clipboard
        Return New Clipboard
    End Function

    Public Sub Save(path As String, format As Imaging.ImageFormat)
        Using ImageStream As New IO.FileStream(path, IO.FileMode.Create)
            HeldImage.Save(ImageStream, format)
        End Using
    End Sub

    ''' <summary>Holds nothing of its own: the image is the program's, which disposes it.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub

End Class
