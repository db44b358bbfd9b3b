Imports System.Drawing.Imaging

Namespace DoImageToPDF
Public Class ImageToPdfConverter
    ''' <summary>
    ''' Saves the image's active frame in the given format and reads those bytes back as a PDF
    ''' image.
    ''' </summary>
    Public Shared Function GetInstance(ByVal gdImg As System.Drawing.Image, ByVal format As ImageFormat) As iTextSharp.text.Image
        Using ms As New System.IO.MemoryStream
            gdImg.Save(ms, format)
            Return iTextSharp.text.Image.GetInstance(ms.ToArray())
        End Using
    End Function
End Class
End Namespace
