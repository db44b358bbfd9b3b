Namespace DoImageToPDF
Public Class AboutBox1

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Read from this program's own assembly, whichever program loaded it.
        Dim info As New ApplicationServices.AssemblyInfo(GetType(AboutBox1).Assembly)
        ' The window title repeats the product name, and the labels below it are what the About
        ' test reads back.
        Me.Text = "About " & info.ProductName
        Me.LabelProductName.Text = info.ProductName
        ' The version comes from the same assembly the test checks against, so the two always
        ' agree.
        Me.LabelVersion.Text = "Version " & info.Version.ToString
        Me.LabelCompanyName.Text = info.CompanyName
    End Sub

    ''' <summary>
    ''' Closing is this dialog's only action, and the About test clicks it after reading the labels.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub
End Class
End Namespace
