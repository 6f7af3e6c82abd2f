' Stand-in for the vision library's image file functions, which can't be had here. SaveImageFile
' writes the image in the format that the file name's extension names.
Namespace FVIL.File

    Public NotInheritable Class [Function]
        Public Const ErrNotSupported As Integer = 12
        Public Const ErrUnknownFileType As Integer = 13
        Public Const ErrNoImage As Integer = 14

        Public Shared Sub SaveImageFile(ByVal fileName As String, ByVal image As FVIL.Data.CFviImage)
            If image Is Nothing OrElse image.Pixels.Length = 0 Then Throw New CFviException(ErrNoImage, "SaveImageFile")
            Dim format As Imaging.ImageFormat
            Select Case System.IO.Path.GetExtension(fileName).ToLowerInvariant()
                Case ".bmp", ".dib" : format = Imaging.ImageFormat.Bmp
                Case ".png" : format = Imaging.ImageFormat.Png
                Case ".jpg", ".jpeg" : format = Imaging.ImageFormat.Jpeg
                Case ".tif", ".tiff" : format = Imaging.ImageFormat.Tiff
                Case ".raw"
                    System.IO.File.WriteAllBytes(fileName, image.Pixels)
                    Return
                Case ".pat"
                    ' A pattern file can't hold a plain image.
                    Throw New CFviException(ErrNotSupported, "SaveImageFile")
                Case Else
                    Throw New CFviException(ErrUnknownFileType, "SaveImageFile")
            End Select
            Using bmp = image.ToBitmap(), stream = System.IO.File.Create(fileName)
                bmp.Save(stream, format)
            End Using
        End Sub
    End Class

End Namespace
