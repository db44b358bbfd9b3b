Imports System.Drawing.Imaging

Namespace DoImageToPDF
Public Class ImageToPdfConverter

End Class
End Namespace
