Imports DoImageToPDF
Imports iTextSharp.text.pdf

''' <summary>One short test for each job of the main window, through its own handlers.</summary>
Public Class JobTests
    <Fact>
    Public Sub Start_CountsTheRunAndOffersRegistering()
        OnUI(Sub()
                 ' Start stores 3 as the runs so far, and showing the window counts this run, so
                 ' the stored value becomes 4. The welcome reports 15 − 3 = 12 tries left, then
                 ' the register dialog is offered.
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
                 ' With no save folder set, each row's target is the picture's full path with .pdf
                 ' appended, so a.png gives a.png.pdf beside it.
                 Answer(Sub() Click("btnAddFile"), PickFiles(a, b))
                 Assert.Equal({a, b}, Column(0))
                 Assert.Equal({a & ".pdf", b & ".pdf"}, Column(1))
                 ' These two menu items open the same file picker as the button and append to the
                 ' list, so the earlier rows stay and the order follows the picks: a, b, a, b.
                 Answer(Sub() Main().AddFilesToolStripMenuItem.PerformClick(), PickFiles(a))
                 Answer(Sub() Main().MenuItem_End.PerformClick(), PickFiles(b))
                 Assert.Equal({a, b, a, b}, Column(0))
             End Sub)
    End Sub

    <Fact>
    Public Sub AddFolder_ListsItsPicturesOnly()
        OnUI(Sub()
                 Start(0)
                 Dim a As String = Picture("a.png", 4, 4)
                 Dim folder As String = Path.GetDirectoryName(a)
                 Dim b As String = Picture("b.jpeg", 4, 4, folder)
                 ' The text file shares the folder so the scan must skip it. The scan's order is
                 ' not relied on, hence the sort.
                 File.WriteAllText(Path.Combine(folder, "notes.txt"), "not a picture")
                 Answer(Sub() Click("btnAddFolder"), PickFolder(folder))
                 Assert.Equal({a, b}, Column(0).OrderBy(Function(f) f))
                 ' Each folder command appends again without dropping duplicates: two pictures per
                 ' pick over three picks gives six rows.
                 Answer(Sub() Main().AddFolderToolStripMenuItem.PerformClick(), PickFolder(folder))
                 Answer(Sub() Main().AddFoldreToolStripMenuItem.PerformClick(), PickFolder(folder))
                 Assert.Equal(6, Column(0).Length)
             End Sub)
    End Sub

    <Fact>
    Public Sub DragAndDrop_ListsDroppedPictures()
        OnUI(Sub()
                 Start(0)
                 Dim a As String = Picture("a.png", 4, 4)
                 Dim b As String = Picture("b.bmp", 4, 4)
                 Dim notes As String = Path.Combine(Temp, "notes.txt")
                 File.WriteAllText(notes, "not a picture")
                 ' Drops are taken both on the grid and on the window itself. The text file in the
                 ' first drop is left out without a message, and rows keep drop order.
                 Drop(Main().FileGrid, a, notes)
                 Drop(Main(), b)
                 Assert.Equal({a, b}, Column(0))
             End Sub)
    End Sub

    <Fact>
    Public Sub Reorder_MovesTheSelectedRowAndKeepsItSelected()
        OnUI(Sub()
                 Start(0)
                 Dim a As String = Picture("a.png", 4, 4)
                 Dim b As String = Picture("b.png", 4, 4, Path.GetDirectoryName(a))
                 Dim c As String = Picture("c.png", 4, 4, Path.GetDirectoryName(a))
                 Drop(Main(), a, b, c)
                 Dim grid As DataGridView = Main().FileGrid
                 ' Setting CurrentCell makes row 2 (c) the selected row that the up and down
                 ' buttons move.
                 grid.CurrentCell = grid.Rows(2).Cells(0)
                 ' Up swaps c with the row above it and the selection follows to index 1. Down
                 ' then returns it to index 2.
                 Click("btnUp")
                 Assert.Equal({a, c, b}, Column(0))
                 Assert.Equal(1, grid.SelectedRows(0).Index)
                 Click("btnDown")
                 Assert.Equal({a, b, c}, Column(0))
                 Assert.Equal(2, grid.SelectedRows(0).Index)
             End Sub)
    End Sub

    <Fact>
    Public Sub Remove_TakesTheRowOrEveryRow()
        OnUI(Sub()
                 Start(0)
                 Dim a As String = Picture("a.png", 4, 4)
                 Dim b As String = Picture("b.png", 4, 4, Path.GetDirectoryName(a))
                 Drop(Main(), a, b)
                 ' Remove acts on the current row only, here row 0 (a).
                 Main().FileGrid.CurrentCell = Main().FileGrid.Rows(0).Cells(0)
                 Main().RemoveFileToolStripMenuItem.PerformClick()
                 Assert.Equal({b}, Column(0))
                 Drop(Main(), a)
                 Main().RemoveAllFilesToolStripMenuItem.PerformClick()
                 Assert.Empty(Column(0))
             End Sub)
    End Sub

    <Fact>
    Public Sub Preview_HandsTheSourceOrTargetOn()
        OnUI(Sub()
                 Start(0)
                 ' The picture is never written, because preview only hands its path to
                 ' Process.Start and Opened puts a recorder at that path.
                 Dim a As String = Path.Combine(Directory.CreateDirectory(Path.Combine(Temp, "preview")).FullName, "a.png")
                 Drop(Main(), a)
                 Assert.Equal({a}, Opened(Sub() Main().PreviewSourceFileToolStripMenuItem.PerformClick(), a))
                 ' The target preview opens the row's target, which is the source path plus .pdf
                 ' while no save folder is set.
                 Assert.Equal({a & ".pdf"}, Opened(Sub() Main().PreviewTargetFileToolStripMenuItem.PerformClick(), a & ".pdf"))
             End Sub)
    End Sub

    <Fact>
    Public Sub Settings_OkStoresAndRenamesTargets_CancelChangesNothing()
        OnUI(Sub()
                 Start(0)
                 Dim a As String = Picture("a.png", 4, 4)
                 Drop(Main(), a)
                 Dim out As String = Directory.CreateDirectory(Path.Combine(Temp, "out")).FullName
                 ' OK copies the choices into Form1's fields as text, where one-to-one reads
                 ' Batch. It also moves every target into the chosen folder, which gains a
                 ' trailing backslash.
                 Settings(Sub(s)
                              s.rdo1to1.Checked = True
                              s.rdoSaveNew.Checked = True
                              s.txtOutPut.Text = out
                              s.rdoCustom.Checked = True
                          End Sub)
                 Assert.Equal("Batch", Main()._outputModeOption)
                 Assert.Equal("Custom Size", Main()._pageSizeOption)
                 Assert.Equal(out & "\", Main().Set_SaveFolder)
                 Assert.Equal({out & "\a.png.pdf"}, Column(1))
                 ' This is the second way into settings. After every choice is changed, Cancel
                 ' must leave the mode and targets as the last OK set them.
                 Answer(Sub() Main().ToolStripMenuItem1.PerformClick(), Sub(dialog)
                                                                            Dim s As Setting = CType(dialog, Setting)
                                                                            s.rdoNto1.Checked = True
                                                                            s.rdoSaveOld.Checked = True
                                                                            s.btnCancel.PerformClick()
                                                                        End Sub)
                 Assert.Equal("Batch", Main()._outputModeOption)
                 Assert.Equal({out & "\a.png.pdf"}, Column(1))
             End Sub)
    End Sub

    <Fact>
    Public Sub Convert_WritesOnePdfWithAPageForEachPicture()
        OnUI(Sub()
                 Start(0)
                 Dim a As String = Picture("a.png", 40, 30)
                 Dim b As String = Picture("b.jpg", 30, 50, Path.GetDirectoryName(a))
                 Drop(Main(), a, b)
                 ' Many-to-one makes a single PDF named after row 0's target, so both pictures
                 ' land in a.png.pdf, one page each.
                 Settings(Sub(s) s.rdoNto1.Checked = True)
                 Assert.Equal({"The conversion is finished."}, Answer(Sub() Click("btnMakePDF")))
                 Dim reader As New PdfReader(a & ".pdf")
                 Assert.Equal(2, reader.NumberOfPages)
                 For page As Integer = 1 To 2
                     ' Every page carries the unregistered watermark text, since this run is not
                     ' registered.
                     Assert.Contains("(Product Not Registered)", Text.Encoding.ASCII.GetString(reader.GetPageContent(page)))
                 Next
                 ' The JPEG keeps its own encoding rather than being turned into PNG.
                 Assert.Equal(PdfName.Dctdecode, PageImage(reader, 2).Get(PdfName.Filter))
                 ' The dialog's opacity 50 (of 100) stamps a half-transparent watermark.
                 Dim states As PdfDictionary = reader.GetPageN(1).GetAsDict(PdfName.Resources).GetAsDict(PdfName.Extgstate)
                 ' In the page's first graphics-state resource, ca is the fill opacity, so the
                 ' dialog's 50 of 100 reads 0.5.
                 Assert.Equal(0.5F, states.GetAsDict(states.Keys.Cast(Of PdfName)().First()).GetAsNumber(New PdfName("ca")).FloatValue)
                 reader.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub Register_ShowsTheMachineNumberAndRefusesTheCode()
        OnUI(Sub()
                 Start(0)
                 ' The button and the menu item must both open the same register dialog.
                 For Each open As Action In {Sub() Click("btnRegister"), Sub() Main().RegisterToolStripMenuItem.PerformClick()}
                     Dim machine As String = ""
                     Dim seen As List(Of String) = Answer(open, Sub(dialog)
                                                                   Dim r As RegisterForm = CType(dialog, RegisterForm)
                                                                   machine = r.txtMNum.Text
                                                                   ' The code is refused, and its message box is
                                                                   ' recorded after the dialog's own type name.
                                                                   r.txtCode.Text = "1234-5678-ABCD"
                                                                   r.button2.PerformClick()
                                                               End Sub)
                     Assert.Equal({"RegisterForm", "The register code is not valid."}, seen)
                     ' The number shown is the one getMNum derives from the machine name, so it
                     ' matches on every call.
                     Assert.Equal(RegisterForm.getMNum(), machine)
                     Assert.NotEqual("Registered", Main().Rres)
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub About_ShowsTheProgramsNameAndVersion()
        OnUI(Sub()
                 Start(0)
                 Dim shown As String = ""
                 Answer(Sub() Main().AboutToolStripMenuItem.PerformClick(), Sub(dialog)
                                                                               Dim about As AboutBox1 = CType(dialog, AboutBox1)
                                                                               ' Product name and version are read before OK closes
                                                                               ' the dialog.
                                                                               shown = about.LabelProductName.Text & " " & about.LabelVersion.Text
                                                                               about.OKButton.PerformClick()
                                                                           End Sub)
                 Assert.Equal("DoImageToPDF Version " & GetType(Form1).Assembly.GetName().Version.ToString(), shown)
             End Sub)
    End Sub

    <Fact>
    Public Sub Help_HandsOnThePageBesideTheProgram()
        OnUI(Sub()
                 Start(0)
                 ' Help hands Process.Start the page in the Help folder beside the running
                 ' program.
                 Dim page As String = Path.Combine(Application.StartupPath, "Help", "index.htm")
                 Assert.Equal({page}, Opened(Sub() Main().HelpToolStripMenuItem1.PerformClick(), page))
                 ' The page must also be shipped beside the built program, not only named.
                 Assert.True(File.Exists(Path.Combine(Path.GetDirectoryName(New Uri(GetType(Form1).Assembly.CodeBase).LocalPath), "Help", "index.htm")))
             End Sub)
    End Sub

    <Fact>
    Public Sub WebPages_HandTheirAddressesOn()
        OnUI(Sub()
                 Start(0)
                 Dim web As String = "http://www.harbortools.example/DoImageToPDF.htm"
                 Dim buy As String = "http://www.harbortools.example/order.asp?id=21"
                 ' Recorders exist for both addresses, so each menu item is shown to open only its
                 ' own address.
                 Assert.Equal({web}, Opened(Sub() Main().OnTheWebToolStripMenuItem.PerformClick(), web, buy))
                 Assert.Equal({buy}, Opened(Sub() Main().BuyNowToolStripMenuItem.PerformClick(), web, buy))
             End Sub)
    End Sub

    <Fact>
    Public Sub Exit_ClosesTheWindow()
        OnUI(Sub()
                 Start(0)
                 Dim window As Form1 = Main()
                 window.CloseToolStripMenuItem.PerformClick()
                 ' Closing disposes Form1's default instance. Start sets it to Nothing so that the
                 ' next test gets a fresh one.
                 Assert.True(window.IsDisposed)
             End Sub)
    End Sub
End Class
