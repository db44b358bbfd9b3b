Imports System.Drawing.Imaging

Namespace DoImageToPDF
Public Class ImageToPdfConverter
    ''' <summary>
    ''' Saves the image's active frame in the given format and reads those bytes back as a PDF
    ''' image. libgdiplus writes a TIFF's alpha unmarked, so it reads back as CMYK: such a picture
    ''' is refused, and the caller takes PNG. It also crashes on some tags that it copies into a
    ''' TIFF (WhitePoint), so a TIFF is saved from a copy of the pixels alone.
    ''' </summary>
    Public Shared Function GetInstance(ByVal gdImg As System.Drawing.Image, ByVal format As ImageFormat) As iTextSharp.text.Image
        Using ms As New System.IO.MemoryStream
            If format.Equals(ImageFormat.Tiff) Then
                If System.Drawing.Image.IsAlphaPixelFormat(gdImg.PixelFormat) Then Throw New NotSupportedException("libgdiplus writes no TIFF with alpha")
                Using pixels As Bitmap = CType(gdImg, Bitmap).Clone(New Rectangle(0, 0, gdImg.Width, gdImg.Height), gdImg.PixelFormat)
                    pixels.Save(ms, format)
                End Using
            Else
                gdImg.Save(ms, format)
            End If
            Return iTextSharp.text.Image.GetInstance(ms.ToArray())
        End Using
    End Function
End Class
End Namespace
