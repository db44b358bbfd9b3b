Imports System.Text.RegularExpressions
Imports DoImageToPDF
Imports iTextSharp.text.pdf

''' <summary>The rules and error paths that the jobs rest on.</summary>
Public Class RuleTests
    ''' <summary>
    ''' This is the exact warning shown once 15 runs are stored. The doubled apostrophes are part of
    ''' the text.
    ''' </summary>
    Private Const Limit As String = "You have already tried on ''DoImageToPDF'' for 15 times, please register / purchase it !"

    <Fact>
    Public Sub TrialCounter_WelcomesUpTo14Starts_At15WarnsAndRefusesConverting()
        OnUI(Sub()
                 ' Fourteen stored runs leave 15 − 14 = 1 try, so the welcome shows and no warning
                 ' does.
                 Dim seen As List(Of String) = Start(14)
                 Assert.Contains(seen, Function(s) s.EndsWith("Enjoy your trying for 1 times."))
                 Assert.DoesNotContain(Limit, seen)
                 ' At 15 the warning replaces the welcome and the register dialog follows. The run
                 ' is still counted, so 15 becomes 16.
                 seen = Start(15)
                 Assert.Equal({Limit, "RegisterForm"}, seen)
                 Assert.Equal(16, RunCount())
                 Dim a As String = Picture("a.png", 4, 4)
                 Drop(Main(), a)
                 ' Past the limit, converting shows the same warning and writes no PDF.
                 Assert.Equal({Limit}, Answer(Sub() Click("btnMakePDF")))
                 Assert.False(File.Exists(a & ".pdf"))
             End Sub)
    End Sub

    <Fact>
    Public Sub Settings_AnEmptyOtherFolderIsRefused()
        OnUI(Sub()
                 Start(0)
                 Dim a As String = Picture("a.png", 4, 4)
                 Drop(Main(), a)
                 ' Choosing another folder but leaving it empty is refused with a message box
                 ' while the settings dialog stays open. Answer then closes the dialog on a later
                 ' tick.
                 Dim seen As List(Of String) = Settings(Sub(s)
                                                            s.rdo1to1.Checked = True
                                                            s.rdoSaveNew.Checked = True
                                                            s.txtOutPut.Text = ""
                                                        End Sub)
                 Assert.Equal({"Setting", "请选择文件另存位置"}, seen)
                 ' Nothing from the refused OK is kept: there is no save folder, and targets stay
                 ' beside their pictures.
                 Assert.Equal("", Main().Set_SaveFolder)
                 Assert.Equal("Batch", Main()._outputModeOption)
                 Assert.Equal({a & ".pdf"}, Column(1))
             End Sub)
    End Sub

    <Fact>
    Public Sub Targets_SingleNamesRowZero_BatchNamesEachRow_InTheFolderWhenSet()
        OnUI(Sub()
                 Start(0)
                 Dim a As String = Picture("a.png", 4, 4)
                 Dim b As String = Picture("b.png", 4, 4, Path.GetDirectoryName(a))
                 Dim c As String = Picture("c.png", 4, 4, Path.GetDirectoryName(a))
                 Drop(Main(), a)
                 ' Many-to-one names every row's target after row 0, including rows added later,
                 ' so b also gets a.png.pdf.
                 Settings(Sub(s) s.rdoNto1.Checked = True)
                 Drop(Main(), b)
                 Assert.Equal({a & ".pdf", a & ".pdf"}, Column(1))
                 Settings(Sub(s) s.rdo1to1.Checked = True)
                 ' A second OK with one-to-one must keep the per-row names that the first one
                 ' restored.
                 Settings(Sub(s) s.rdo1to1.Checked = True)
                 Assert.Equal({a & ".pdf", b & ".pdf"}, Column(1))
                 Dim out As String = Directory.CreateDirectory(Path.Combine(Temp, "targets")).FullName
                 Settings(Sub(s)
                              s.rdoSaveNew.Checked = True
                              s.txtOutPut.Text = out
                          End Sub)
                 ' Row c is added after the folder is set, so a new row takes the folder at once.
                 Drop(Main(), c)
                 Assert.Equal({out & "\a.png.pdf", out & "\b.png.pdf", out & "\c.png.pdf"}, Column(1))
                 Settings(Sub(s) s.rdoNto1.Checked = True)
                 ' Back in many-to-one, every target becomes row 0's name inside the folder.
                 Assert.Equal({out & "\a.png.pdf", out & "\a.png.pdf", out & "\a.png.pdf"}, Column(1))
             End Sub)
    End Sub

    <Fact>
    Public Sub Convert_BatchWritesAPdfForEachRowInTheOtherFolder()
        OnUI(Sub()
                 Start(0)
                 Dim a As String = Picture("a.png", 4, 4)
                 Dim b As String = Picture("b.bmp", 4, 4, Path.GetDirectoryName(a))
                 Dim out As String = Directory.CreateDirectory(Path.Combine(Temp, "batch")).FullName
                 Settings(Sub(s)
                              s.rdo1to1.Checked = True
                              s.rdoSaveNew.Checked = True
                              s.txtOutPut.Text = out
                          End Sub)
                 Drop(Main(), a, b)
                 ' One-to-one with another folder writes one PDF per row there, named after the
                 ' picture with its own extension kept.
                 Assert.Equal({"The conversion is finished."}, Answer(Sub() Click("btnMakePDF")))
                 Assert.Equal({"a.png.pdf", "b.bmp.pdf"}, Directory.GetFiles(out).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
                 ' A single-frame picture gives a one-page PDF.
                 Assert.Equal(1, New PdfReader(Path.Combine(out, "b.bmp.pdf")).NumberOfPages)
             End Sub)
    End Sub

    <Fact>
    Public Sub Convert_MultiPageTiffAndAnimatedGifGiveAPageForEachFrame()
        OnUI(Sub()
                 Start(0)
                 Dim tiff As String = Path.Combine(Temp, "three.tif")
                 Using w As New BinaryWriter(File.Create(tiff))
                     ' A little-endian TIFF of three 8-bit RGB 40 x 30 pages: each IFD, its bits per sample, its
                     ' white point (a tag that libgdiplus fails to copy), its pixels.
                     w.Write(New Byte() {&H49, &H49, 42, 0, 8, 0, 0, 0})
                     For frame As Integer = 0 To 2
                         ' Each IFD is a 2-byte entry count, 10 entries of 12 bytes and a 4-byte
                         ' next offset, so the data after it starts 126 bytes on. For the first
                         ' frame that is 8 + 126 = 134.
                         Dim bits As Integer = CInt(w.BaseStream.Position) + 2 + 10 * 12 + 4
                         ' The three shorts and four integers written after the IFD take 6 + 16 =
                         ' 22 bytes, so the first frame's pixels start at 134 + 22 = 156.
                         Dim pixels As Integer = bits + 22
                         w.Write(CShort(10))
                         For Each entry As Integer() In {({256, 4, 1, 40}), ({257, 4, 1, 30}), ({258, 3, 3, bits}), ({259, 3, 1, 1}), ({262, 3, 1, 2}), ({273, 4, 1, pixels}), ({277, 3, 1, 3}), ({278, 4, 1, 30}), ({279, 4, 1, 3600}), ({318, 5, 2, bits + 6})}
                             w.Write(CShort(entry(0)))
                             w.Write(CShort(entry(1)))
                             w.Write(entry(2))
                             w.Write(entry(3))
                         Next
                         ' The next IFD follows this frame's 3600 pixel bytes (40 × 30 × 3). The
                         ' last frame writes 0 to end the chain.
                         w.Write(If(frame < 2, pixels + 3600, 0))
                         w.Write(New Short() {8, 8, 8}.SelectMany(Function(b) BitConverter.GetBytes(b)).ToArray())
                         w.Write(New Integer() {313, 1000, 329, 1000}.SelectMany(Function(b) BitConverter.GetBytes(b)).ToArray())
                         ' Each frame is one flat grey of frame × 100, giving 0, 100 and 200.
                         w.Write(Enumerable.Repeat(CByte(frame * 100), 3600).ToArray())
                     Next
                 End Using
                 Dim gif As String = Path.Combine(Temp, "two.gif")
                 Using w As New BinaryWriter(File.Create(gif))
                     ' An animated GIF (its loop block puts the frames on the time dimension) of two 4 x 2
                     ' frames, black then white: each frame's 3-bit LZW codes are clear, pixel, pixel four
                     ' times, then end.
                     w.Write(Text.Encoding.ASCII.GetBytes("GIF89a"))
                     w.Write(New Byte() {4, 0, 2, 0, &H80, 0, 0, 0, 0, 0, 255, 255, 255, &H21, &HFF, 11})
                     w.Write(Text.Encoding.ASCII.GetBytes("NETSCAPE2.0"))
                     w.Write(New Byte() {3, 1, 0, 0, 0})
                     For Each code As Integer In {0, 1}
                         Dim bits As Long = 0
                         For i As Integer = 0 To 11
                             ' Codes are packed from the lowest bit up. Positions 0, 3, 6 and 9
                             ' take 4 and the rest take the frame's code, filling bits 0 to 35.
                             bits = bits Or (CLng(If(i Mod 3 = 0, 4, code)) << (3 * i))
                         Next
                         ' The closing code sits at bits 36 to 38, so all 39 bits fit in the five
                         ' bytes written below.
                         bits = bits Or (5L << 36)
                         w.Write(New Byte() {&H2C, 0, 0, 0, 0, 4, 0, 2, 0, 0, 2, 5})
                         w.Write(BitConverter.GetBytes(bits), 0, 5)
                         w.Write(CByte(0))
                     Next
                     w.Write(CByte(&H3B))
                 End Using
                 ' With the default of one PDF per row, each file gets its own PDF.
                 Drop(Main(), tiff, gif)
                 Assert.Equal({"The conversion is finished."}, Answer(Sub() Click("btnMakePDF")))
                 Dim reader As New PdfReader(tiff & ".pdf")
                 Assert.Equal(3, reader.NumberOfPages)
                 ' Each page shows its own frame: its first pixel is that frame's grey.
                 Assert.Equal({0, 100, 200}, Enumerable.Range(1, 3).Select(Function(page) CInt(PdfReader.GetStreamBytes(PageImage(reader, page))(0))))
                 Assert.Equal(2, New PdfReader(gif & ".pdf").NumberOfPages)
             End Sub)
    End Sub

    <Fact>
    Public Sub PageSizes_EachPictureFitsItsPage()
        OnUI(Sub()
                 ' The radio button, then each page's size and the size its picture is drawn at.
                 Dim cases = {("rdo1", "400x300 300x500", "400x300 300x500"),
                              ("rdoOld", "400x300 400x300", "400x300 300x500"),
                              ("rdoA4H", "842x595 842x595", "400x300 300x500"),
                              ("rdoA4Z", "595x842 595x842", "400x300 300x500"),
                              ("rdoCustom", "200x100 200x100", "133x100 60x100")}
                 ' Each case starts a fresh window with new 400 × 300 and 300 × 500 pictures.
                 ' Width 200 and height 100 are typed every time, but only the custom case's
                 ' expected sizes depend on them.
                 For Each c In cases
                     Start(0)
                     Dim a As String = Picture("a.png", 400, 300)
                     Drop(Main(), a, Picture("b.png", 300, 500, Path.GetDirectoryName(a)))
                     Settings(Sub(s)
                                  ' Controls.Find searches nested containers, so the radio button
                                  ' is found wherever the dialog places it.
                                  CType(s.Controls.Find(c.Item1, True)(0), RadioButton).Checked = True
                                  s.txtWidth.Text = "200"
                                  s.txtHeight.Text = "100"
                              End Sub)
                     Answer(Sub() Click("btnMakePDF"))
                     Dim reader As New PdfReader(a & ".pdf")
                     Dim pages As New List(Of String)
                     Dim drawn As New List(Of String)
                     For page As Integer = 1 To reader.NumberOfPages
                         ' Sizes are in points, rounded to whole numbers, so A4 reads 595 × 842
                         ' upright or 842 × 595 on its side.
                         pages.Add(CInt(reader.GetPageSizeWithRotation(page).Width) & "x" & CInt(reader.GetPageSizeWithRotation(page).Height))
                         ' The picture is placed by a cm operator whose first and fourth numbers
                         ' scale it, and these give the drawn width and height.
                         Dim cm As Match = Regex.Match(Text.Encoding.ASCII.GetString(reader.GetPageContent(page)), "([\d.]+) 0 0 ([\d.]+) [\d.]+ [\d.]+ cm")
                         ' PDF numbers use a dot, so they are parsed with the invariant culture.
                         drawn.Add(CInt(Double.Parse(cm.Groups(1).Value, Globalization.CultureInfo.InvariantCulture)) & "x" & CInt(Double.Parse(cm.Groups(2).Value, Globalization.CultureInfo.InvariantCulture)))
                     Next
                     reader.Close()
                     ' Custom scales 400 × 300 by min(200/400, 100/300) = 1/3 to 133 × 100, and
                     ' 300 × 500 by min(200/300, 100/500) = 0.2 to 60 × 100. Prefixing the radio
                     ' name makes a failure show its case.
                     Assert.Equal(c.Item1 & ": " & c.Item2 & " / " & c.Item3, c.Item1 & ": " & String.Join(" ", pages) & " / " & String.Join(" ", drawn))
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub Password_OpensOnlyWithItAndAllowsWhatWasTicked()
        OnUI(Sub()
                 Start(0)
                 Dim a As String = Picture("a.png", 40, 30)
                 Drop(Main(), a)
                 Settings(Sub(s)
                              s.chkAddPassword.Checked = True
                              s.txtOwnerPassword.Text = "owner-secret"
                              s.txtUserPassword.Text = "user-secret"
                              s.chkAllowPrinting.Checked = True
                          End Sub)
                 Assert.Equal({"The conversion is finished."}, Answer(Sub() Click("btnMakePDF")))
                 ' Without a password the reader refuses the file, and only the exception's type
                 ' name is checked.
                 Assert.Contains("BadPassword", Record.Exception(Function() New PdfReader(a & ".pdf")).GetType().Name)
                 Dim reader As New PdfReader(a & ".pdf", Text.Encoding.ASCII.GetBytes("user-secret"))
                 ' Only the ticked permission is granted: printing is on and copying is off.
                 Assert.Equal(PdfWriter.AllowPrinting, reader.Permissions And PdfWriter.AllowPrinting)
                 Assert.Equal(0, reader.Permissions And PdfWriter.AllowCopy)
                 ' The watermark is still written into an encrypted file and reads back once it is
                 ' opened with the user password.
                 Assert.Contains("(Product Not Registered)", Text.Encoding.ASCII.GetString(reader.GetPageContent(1)))
                 reader.Close()
             End Sub)
    End Sub
End Class
