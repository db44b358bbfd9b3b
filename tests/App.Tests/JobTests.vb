Imports DoImageToPDF

''' <summary>One short test for each job of the main window, through its own handlers.</summary>
Public Class JobTests
    <Fact>
    Public Sub Start_CountsTheRunAndOffersRegistering()
        OnUI(Sub()
                 Dim seen As List(Of String) = Start(3)
                 Assert.Contains(seen, Function(s) s.EndsWith("Enjoy your trying for 12 times."))
                 Assert.Contains("RegisterForm", seen)
                 Assert.Equal(4, RunCount())
             End Sub)
    End Sub

    <Fact>
    Public Sub AddFile_ListsPicturesBesideThemselves()
        OnUI(Sub()
                 Start(0)
                 Dim a As String = Picture("a.png", 4, 4)
                 Dim b As String = Picture("b.jpg", 4, 4)
                 Answer(Sub() Click("btnAddFile"), PickFiles(a, b))
                 Assert.Equal({a, b}, Column(0))
                 Assert.Equal({a & ".pdf", b & ".pdf"}, Column(1))
             End Sub)
    End Sub
End Class
