' Builds PDFs from image files picked through dialogs, a folder or drag and drop, and gates
' conversion behind a trial counter and a registration check kept under the current user's
' registry. Each added file becomes a row of FileTable, the DataTable bound to FileGrid, holding a
' source path and a target PDF path. On conversion, btnMakePDF_Click passes the sources to
' CreatePDFDocument_DoA4, which draws each image frame onto its own page with iTextSharp.
' AddWaterMark_Password then rewrites each output through a ".BAK" copy to add a watermark,
' encryption or both. Page size, output mode, watermark and password settings come from the
' Setting form and from public fields.
Imports System.IO
Imports Microsoft.Win32
Imports System.Drawing.Imaging
Imports iTextSharp.text
Imports iTextSharp.text.pdf


Namespace DoImageToPDF
''' <summary>
''' Main window. Its fields carry state between the load-time registration check, the file list and
''' the conversion run.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Registration value read from "v" under the SaveFolder key. It is cleared at load when it
    ''' does not match RegisterForm.getMNum().
    ''' </summary>
    Dim LastR As String = ""
    Dim LastSaveFolder As String = ""
    ''' <summary>
    ''' Trial limit. Form1_Load compares the stored start count against it, and the value is shown
    ''' in both limit messages.
    ''' </summary>
    Dim Lang1 As Integer = 15
    ''' <summary>
    ''' Backing store for FileGrid. Column 0 holds the source image path and column 1 holds the
    ''' target PDF path.
    ''' </summary>
    Dim FileTable As DataTable
    ''' <summary>
    ''' Set to "Tried_limited" once the limit is reached. Any non-empty value makes btnMakePDF_Click
    ''' refuse to convert.
    ''' </summary>
    Public TryEnd As String = ""
    ''' <summary>
    ''' Result of RegisterForm.button2_Click. Only the exact string "Registered" unlocks the custom
    ''' watermark font and lifts the forced watermark.
    ''' </summary>
    Public Rres As String
    ''' <summary>
    ''' Prefixed directly to the bare file name in Now_Start, so it needs a trailing directory
    ''' separator. When it is empty, the PDF goes next to its source.
    ''' </summary>
    Public Set_SaveFolder As String = ""
    Dim CNowFileName As String
    Dim newRowIndex As Integer
    Dim ZLastFolder As String
    ''' <summary>
    ''' Compared literally with "Fit to A4", "Custom Size", "AutoSize" and "Same as each pic". Any
    ''' other text gives portrait A4.
    ''' </summary>
    Public _pageSizeOption As String = "Fit to A4"
    ''' <summary>
    ''' "Single" merges every row into one PDF, and "Batch" writes one PDF per row. Any other value
    ''' makes btnMakePDF_Click convert nothing.
    ''' </summary>
    Public _outputModeOption As String = "Batch"

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tryCount As Short
        ' Shows the main window before the message boxes and the modal registration dialog that
        ' follow.
        Me.Show()
        Dim ofn As OpenFileDialog = Me.openFileDialog1
        ofn.Multiselect = True
        ofn.Filter = "All support formats(*.bmp,*.jpg,*.png,*.tif,*.gif)|*.bmp;*.jpg;*.png;*.tif;*.gif|All files (*.*)|*.*"
        ofn.FilterIndex = 1
        ' Releases only the local reference. The configured dialog stays on the form.
        ofn = Nothing

        Dim sfn As SaveFileDialog = Me.SaveFileDialog1
        sfn.Filter = "PDF Files (*.Pdf)|*.Pdf|All files (*.*)|*.*"
        sfn.FilterIndex = 1
        sfn = Nothing

        FileTable = New DataTable
        FileTable.Columns.Add("Source", GetType(String))
        FileTable.Columns.Add("Save to", GetType(String))

        ' The skin engine is loaded from an embedded resource stream and applied to every form,
        ' dialog and scroll bar.
        Dim skinEngine1 As New Sunisoft.IrisSkin.SkinEngine
        Dim Skins As IO.Stream = New MemoryStream(My.Resources.Vista2_color7)
        skinEngine1.SkinStream = Skins
        skinEngine1.SkinAllForm = True
        skinEngine1.SkinDialogs = True
        skinEngine1.SkinScrollBar = True

        Dim RegKey As RegistryKey
        Dim pBuffer1 As Object
        RegKey = Registry.CurrentUser.OpenSubKey("SaveFolder")
        If Not (RegKey Is Nothing) Then
            pBuffer1 = RegKey.GetValue("CWLast")
            ' CWLast is the number of previous unregistered starts. A stored value that is not a
            ' whole number in Short range makes CShort throw.
            If Not IsNothing(pBuffer1) Then tryCount = CShort(pBuffer1.ToString())
            pBuffer1 = RegKey.GetValue("saveFolder")
            If Not IsNothing(pBuffer1) Then LastSaveFolder = pBuffer1.ToString()
            pBuffer1 = RegKey.GetValue("v")
            If Not IsNothing(pBuffer1) Then LastR = pBuffer1.ToString
            ' A stored v that differs from RegisterForm.getMNum() is wiped here, so the check below
            ' only runs for a matching value.
            If (LastR <> "") And (LastR <> RegisterForm.getMNum()) Then
                Dim RegKey6 As RegistryKey = Registry.CurrentUser.CreateSubKey("SaveFolder")
                RegKey6.SetValue("v", "")
                LastR = ""
            End If
        End If

        ' Both a save-folder value and a matching registration value must exist before the check
        ' runs. A "Registered" result hides the register button and jumps past the trial counting
        ' and the dialog.
        If LastSaveFolder <> "" And LastR <> "" Then
            Rres = RegisterForm.button2_Click(LastR, LastSaveFolder)
            If Rres = "Registered" Then
                btnRegister.Visible = False
                GoTo SkipReg
            End If
        End If


        ' Example: tryCount 15 with Lang1 15 sets TryEnd, so conversion is blocked for this
        ' session while the form still opens.
        If tryCount >= Lang1 Then
            MsgBox("You have already tried on ''DoImageToPDF'' for " & CStr(Lang1) & " times, please register / purchase it !", MsgBoxStyle.Exclamation, "DoImageToPDF")
            TryEnd = "Tried_limited"
        End If

        ' Remaining tries are Lang1 minus tryCount. For example, a stored count of 3 shows 12.
        If TryEnd = "" Then MsgBox("Harbor Tools welcome you to try on ''DoImageToPDF'' !" & vbNewLine & "Enjoy your trying for " & CStr(Lang1 - tryCount) & " times.", MsgBoxStyle.Exclamation, "DoImageToPDF")
        ' Every start that is not registered raises the stored count by one, including starts
        ' after the limit is reached.
        tryCount = tryCount + 1
        Dim RegKey2 As RegistryKey = Registry.CurrentUser.CreateSubKey("SaveFolder")
        RegKey2.SetValue("CWLast", tryCount)

        ' The registration dialog opens modally on each unregistered start, after the counter has
        ' been saved.
        RegisterForm.ShowDialog()

SkipReg:
    End Sub
    Private Sub btnAddFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddFile.Click
        AddFiles()
    End Sub
    Private Sub AddFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddFilesToolStripMenuItem.Click
        AddFiles()
    End Sub
    ''' <summary>
    ''' Chooses a target path for FileName and appends the row to FileTable. j is the row index the
    ''' file will take. Index 0 always gets its own target. In "Single" mode, later rows copy row
    ''' 0's target so that all rows name the same output. Example: "C:\a\b.jpg" with no save folder
    ''' gives "C:\a\b.jpg.pdf". With Set_SaveFolder "D:\out\" it gives "D:\out\b.jpg.pdf".
    ''' </summary>
    Sub Now_Start(ByVal FileName As String, ByVal j As Integer)
        Dim targetFile As String
        If j = 0 Then
            If Set_SaveFolder = "" Then
                targetFile = FileName & ".pdf"
            Else
                targetFile = Set_SaveFolder & Mid(FileName, InStrRev(FileName, IO.Path.DirectorySeparatorChar) + 1) & ".pdf"
            End If
        Else
            If _outputModeOption = "Single" Then
                targetFile = FileGrid.Rows(0).Cells(1).Value
            Else
                If Set_SaveFolder = "" Then
                    targetFile = FileName & ".pdf"
                Else
                    targetFile = Set_SaveFolder & Mid(FileName, InStrRev(FileName, IO.Path.DirectorySeparatorChar) + 1) & ".pdf"
                End If
            End If
        End If

        FileTable.Rows.Add(New Object() {FileName, targetFile})
        ' Rebinding after each add refreshes the grid with the new row.
        FileGrid.DataSource = FileTable

        ' On the first row only, the columns are filled to the grid width and then frozen at those
        ' widths by Adjust_dgColumnWidth.
        If (FileGrid.RowCount = 1) Then
            FileGrid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            Adjust_dgColumnWidth(FileGrid)
        End If
    End Sub
    Public Sub AddFiles()
        If (openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            ' Numbering starts at the current row count, so the first file added to an empty grid
            ' gets index 0 and becomes the "Single" mode target.
            newRowIndex = FileGrid.Rows.Count
            For Each CNowFileName In openFileDialog1.FileNames
                Now_Start(CNowFileName, newRowIndex)
                newRowIndex = newRowIndex + 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' Adds the images found directly in the chosen folder. Subfolders are not searched.
    ''' </summary>
    Public Sub AddFilesFromFolder()
        If folderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim folder As DirectoryInfo = New DirectoryInfo(folderBrowserDialog1.SelectedPath)
            newRowIndex = FileGrid.Rows.Count
            Dim foundFile As System.IO.FileInfo
            For Each foundFile In folder.GetFiles("*.*")
                Dim ext As String = foundFile.Extension.ToLower()
                ' The extension is wrapped in asterisks so that only a whole listed extension
                ' matches. ".jpeg" finds "*.jpeg*", while ".jp" or an empty extension finds
                ' nothing.
                If InStr("*.jpg*.jpeg*.gif*.tif*.bmp*.png*.jpg*", "*" & ext & "*") > 0 Then
                    CNowFileName = foundFile.FullName
                    Now_Start(CNowFileName, newRowIndex)
                    newRowIndex = newRowIndex + 1
                End If
            Next
        End If
    End Sub
    Private Sub BrowseSaveFolder(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (folderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            ZLastFolder = folderBrowserDialog1.SelectedPath
        End If

    End Sub
    Private Sub AddFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddFolderToolStripMenuItem.Click
        AddFilesFromFolder()
    End Sub
    ''' <summary>
    ''' Returns, as text, the index of the first row whose target path equals S. Returns "" when no
    ''' row matches.
    ''' </summary>
    Public Function CheckFile(ByVal S As String) As String
        Dim TheResult As String = ""

        Dim FoundIndex As Integer
        For FoundIndex = 0 To FileGrid.Rows.Count - 1
            If S = FileGrid.Rows(FoundIndex).Cells(1).Value Then
                Return CStr(FoundIndex)
            End If
        Next
        Return TheResult
    End Function


    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.ShowDialog()
    End Sub

    Private Sub RegisterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegisterToolStripMenuItem.Click
        RegisterForm.ShowDialog()
    End Sub
    ''' <summary>
    ''' Opens Help\index.htm under the startup folder with the default program. Any failure to start
    ''' it is ignored.
    ''' </summary>
    Private Sub HelpToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem1.Click
        Try
            Dim path As String = System.Windows.Forms.Application.StartupPath
            Dim HelpPath As String
            HelpPath = System.IO.Path.Combine(path, "Help", "index.htm")
            System.Diagnostics.Process.Start(HelpPath)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetting.Click
        Setting.ShowDialog()
    End Sub

    ''' <summary>
    ''' A right click on a cell opens the context menu at the screen position of the mouse.
    ''' </summary>
    Private Sub FileGrid_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles FileGrid.CellMouseDown
        Me.Cursor = Cursors.WaitCursor
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            ContextMenuStrip1.Show(System.Windows.Forms.Control.MousePosition.X, System.Windows.Forms.Control.MousePosition.Y)
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub HideContextMenu(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenuStrip1.Click
        ContextMenuStrip1.Hide()
    End Sub

    Private Sub btnAddFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddFolder.Click
        AddFilesFromFolder()

    End Sub

    Private Sub MenuItem_End_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_End.Click
        AddFiles()

    End Sub

    Private Sub AddFoldreToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddFoldreToolStripMenuItem.Click
        AddFilesFromFolder()

    End Sub

    ''' <summary>
    ''' Opens the current row's source file with its associated program. Errors are shown rather
    ''' than raised.
    ''' </summary>
    Private Sub PreviewSourceFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewSourceFileToolStripMenuItem.Click
        Try
            If (Not IsNothing(FileGrid.CurrentRow)) Then
                Dim ci As Integer = FileGrid.CurrentRow.Index
                If (Not IsNothing(FileGrid.Item(0, ci).Value)) Then
                    Dim CrFN As String = FileGrid.Item(0, ci).Value
                    System.Diagnostics.Process.Start(CrFN)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Reason")
        End Try
    End Sub

    ''' <summary>
    ''' Same as the source preview, but opens the target PDF from column 1. It fails while that file
    ''' has not been made yet.
    ''' </summary>
    Private Sub PreviewTargetFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewTargetFileToolStripMenuItem.Click
        Try
            If (Not IsNothing(FileGrid.CurrentRow)) Then
                Dim ci As Integer = FileGrid.CurrentRow.Index
                If (Not IsNothing(FileGrid.Item(1, ci).Value)) Then
                    Dim CrFN As String = FileGrid.Item(1, ci).Value
                    System.Diagnostics.Process.Start(CrFN)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Reason")
        End Try
    End Sub

    Private Sub RemoveFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveFileToolStripMenuItem.Click
        If (Not IsNothing(FileGrid.CurrentCell)) Then
            Dim cr As Integer = FileGrid.CurrentCell.RowIndex
            ' The grid shows FileTable's default view, so a sorted grid's row is found through it.
            FileTable.Rows.Remove(FileTable.DefaultView(cr).Row)
            FileGrid.DataSource = FileTable
        End If
    End Sub
    ''' <summary>
    ''' Clears the table in place, so FileGrid stays bound to the same FileTable.
    ''' </summary>
    Private Sub RemoveAllFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveAllFilesToolStripMenuItem.Click
        FileTable.Rows.Clear()
        FileGrid.DataSource = FileTable
    End Sub

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        RegisterForm.ShowDialog()

    End Sub

    Private Sub OnTheWebToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnTheWebToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://www.harbortools.example/DoImageToPDF.htm")
    End Sub

    Private Sub BuyNowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuyNowToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://www.harbortools.example/order.asp?id=21")
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Setting.ShowDialog()
    End Sub
    ''' <summary>
    ''' Reads each column's current width, turns auto sizing off, then writes the width back, so the
    ''' size reached under Fill becomes fixed.
    ''' </summary>
    Public Sub Adjust_dgColumnWidth(ByVal dg As DataGridView)
        Dim i As Integer
        For i = 0 To dg.Columns.Count - 1
            Dim w As Integer = dg.Columns(i).Width
            dg.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            dg.Columns(i).Width = w
        Next i
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Writes all images in myFiles into one PDF at filenameOutput, one page per image frame.
    ''' Errors are shown in a box and then passed on to the caller.
    ''' </summary>
    Private Sub CreatePDFDocument_DoA4(ByVal myFiles As String(), ByVal filenameOutput As String)
        ' Current page width and height in points. They are set once from the size option and
        ' updated per picture in "Same as each pic" mode.
        Dim w1 As Single
        Dim h1 As Single
        Try

            ' Instantiating a Document object 先创建一个空白的PDF文档
            Using workStream As New FileStream(filenameOutput, FileMode.Create, FileAccess.ReadWrite, FileShare.None)

                ' Instantiating a Document object 新建一个空文档
                Dim document As Document
                ' "Fit to A4" uses landscape A4. "Custom Size" takes points from the Setting text
                ' boxes and falls back to A4 on each side that is not numeric. The two image-based
                ' modes size the first page from the first file.
                If _pageSizeOption = "Fit to A4" Then
                    document = New Document(PageSize.A4.Rotate)
                ElseIf _pageSizeOption = "Custom Size" Then
                    w1 = PageSize.A4.Width
                    If IsNumeric(Setting.txtWidth.Text) Then
                        w1 = Setting.txtWidth.Text
                    End If
                    h1 = PageSize.A4.Height
                    If IsNumeric(Setting.txtHeight.Text) Then
                        h1 = Setting.txtHeight.Text
                    End If
                    Dim rec As iTextSharp.text.Rectangle = New iTextSharp.text.Rectangle(w1, h1)
                    document = New Document(rec, 0, 0, 0, 0)
                ElseIf (_pageSizeOption = "AutoSize") Or (_pageSizeOption = "Same as each pic") Then
                    ' An empty myFiles fails here. btnMakePDF_Click always passes at least one
                    ' path.
                    Dim ImageOpener As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(myFiles(0))
                    w1 = ImageOpener.Width
                    h1 = ImageOpener.Height
                    Dim rec As iTextSharp.text.Rectangle = New iTextSharp.text.Rectangle(w1, h1)
                    document = New Document(rec, 0, 0, 0, 0)
                Else
                    w1 = PageSize.A4.Width
                    h1 = PageSize.A4.Height
                    document = New Document(PageSize.A4)
                End If


                ' Associating the PDF document with the work stream 将著作流与PDF文档相关联
                Dim writer As PdfWriter = PdfWriter.GetInstance(document, workStream)
                ' Best stream compression plus full compression for the document's object
                ' structure.
                writer.CompressionLevel = PdfStream.BEST_COMPRESSION
                writer.SetFullCompression()
                ' Opening the document for adding a new page 开始添加东西
                document.Open()

                Dim wrterCB As PdfContentByte = writer.DirectContent
                ' Adding Image using PdfContentByte object 
                For Each fileOne As String In myFiles

                    ' Takes the last three characters in lower case. "photo.jpeg" gives "peg" and
                    ' "scan.tiff" gives "iff", which is why those forms appear in the tests below.
                    Dim ext As String = Mid(fileOne, fileOne.Length - 2).ToLower()


                    ' One GDI+ bitmap per file. The Finally block disposes it even when a frame
                    ' fails.
                    Dim gdImg As System.Drawing.Bitmap = New System.Drawing.Bitmap(fileOne)
                    Try
                        ' Adding the requested image 装载要添加的图片
                        Dim FrameCount As Integer = GetFrameCount(gdImg)
                        ' A GIF's frames or a TIFF's pages each become their own PDF page.
                        For FrameIndex1 As Integer = 0 To FrameCount - 1   '依次处理GIF图片
                            gdImg.SelectActiveFrame(New FrameDimension(gdImg.FrameDimensionsList(0)), FrameIndex1)
                            Dim picW As Single = gdImg.Width
                            Dim picH As Single = gdImg.Height
                            ' SetPageSize affects the next page, so it must run before NewPage for
                            ' the frame to get a page of its own size.
                            If _pageSizeOption = "Same as each pic" Then
                                Dim rec As iTextSharp.text.Rectangle = New iTextSharp.text.Rectangle(picW, picH)
                                document.SetPageSize(rec)
                                ' The picture is then scaled into its own page below.
                                w1 = picW
                                h1 = picH
                            End If
                            document.NewPage() ' GIF每帧都是新的一页

                            Dim pageWidth1 As Single
                            Dim pageHeight1 As Single
                            ' The document is rotated A4, so page width is A4's height. That is
                            ' 842 by 595 points.
                            If _pageSizeOption = "Fit to A4" Then
                                pageWidth1 = iTextSharp.text.PageSize.A4.Height
                                pageHeight1 = iTextSharp.text.PageSize.A4.Width
                            Else
                                pageWidth1 = w1
                                pageHeight1 = h1
                            End If

                            Dim k1 As Single = 1
                            ' image wider than the page || image higher than the page 图片宽了 || 图片太高
                            If (picH > pageHeight1) Or (picW > pageWidth1) Then
                                If (pageHeight1 / picH) >= (pageWidth1 / picW) Then k1 = (pageWidth1 / picW)
                                If (pageHeight1 / picH) <= (pageWidth1 / picW) Then k1 = (pageHeight1 / picH)
                            End If
                            ' AutoSize draws every picture at its own size. Only the first picture
                            ' matches the page, because the page was sized from it.
                            If _pageSizeOption = "AutoSize" Then k1 = 1

                            Dim gdImage As iTextSharp.text.Image
                            ' The format passed with the bitmap follows the file extension. A TIFF
                            ' that fails is retried as PNG, and unlisted types such as GIF and PNG
                            ' go as PNG.
                            If (ext = "tif") Or (ext = "iff") Then '（.tiff .iff）
                                Try
                                    gdImage = ImageToPdfConverter.GetInstance(gdImg, Imaging.ImageFormat.Tiff)
                                Catch ex As Exception
                                    gdImage = ImageToPdfConverter.GetInstance(gdImg, Imaging.ImageFormat.Png)
                                End Try
                            ElseIf (ext = "jpg") Or (ext = "peg") Then
                                gdImage = ImageToPdfConverter.GetInstance(gdImg, Imaging.ImageFormat.Jpeg)
                            ElseIf (ext = "bmp") Or (ext = "dib") Then
                                gdImage = ImageToPdfConverter.GetInstance(gdImg, Imaging.ImageFormat.Bmp)
                            Else
                                gdImage = ImageToPdfConverter.GetInstance(gdImg, Imaging.ImageFormat.Png)
                            End If

                            ' Converts pixel density to points. A 96 dpi bitmap scales to 72/96
                            ' times 100, which is 75 percent.
                            gdImage.ScalePercent(72.0F / gdImg.HorizontalResolution * 100)
                            gdImage.Alignment = iTextSharp.text.Image.ALIGN_CENTER
                            ' Sets the final drawn size to the image's width and height times k1.
                            gdImage.ScaleAbsolute(gdImage.Width * k1, gdImage.Height * k1)
                            ' Anchors the image at the page's bottom-left corner.
                            gdImage.SetAbsolutePosition(0, 0)

                            wrterCB.AddImage(gdImage)

                        Next
                    Finally
                        If Not gdImg Is Nothing Then
                            gdImg.Dispose()
                        End If
                    End Try

                Next

                ' Closing the document 结束添加东西
                document.Close()
                ' The document is closed before the writer. The Using block then closes the file
                ' stream.
                writer.Close()
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "PDF文件创建过程遇到错误")
            ' After the message, the error is raised again so that btnMakePDF_Click stops the
            ' whole run.
            Throw
        End Try
    End Sub
    '获得TIFF等文件的PAGE COUNT
    Private Function GetFrameCount(ByVal gdImg As Bitmap) As Integer
        ' Counts the frames on the picture's own dimension: a TIFF's pages, a GIF's time frames.
        Dim FrameCount As Integer = 1
        ' A bitmap that cannot report frames on its first dimension counts as one frame.
        Try
            ' Gets the number of pages from image 
            FrameCount = gdImg.GetFrameCount(New FrameDimension(gdImg.FrameDimensionsList(0)))
        Catch ex As Exception
        End Try
        Return FrameCount
    End Function

    ''' <summary>
    ''' Adds dropped files whose extension is in the supported list and numbers them from the
    ''' current row count. Other items, folders among them, are skipped.
    ''' </summary>
    Private Sub FileGrid_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FileGrid.DragDrop
        Dim drgdstFiles() As String
        ' 将文件名转换成一个字符串数组
        drgdstFiles = e.Data.GetData(DataFormats.FileDrop)
        newRowIndex = FileGrid.RowCount

        Dim drgItem As String
        For Each drgItem In drgdstFiles
            Dim objFI As New FileInfo(drgItem)

            If (Not IsNothing(objFI)) AndAlso (InStr("*.jpg*.jpeg*.gif*.tif*.bmp*.png*.jpg*", "*" & objFI.Extension.ToLower() & "*") > 0) Then
                CNowFileName = objFI.FullName
                Now_Start(CNowFileName, newRowIndex)
                newRowIndex = newRowIndex + 1
            End If

        Next
    End Sub

    ''' <summary>
    ''' Accepts the drag only when it carries files, so that DragDrop can read a file list.
    ''' </summary>
    Private Sub FileGrid_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FileGrid.DragEnter

        ' 确保是文件被拖进来，如果是，就进行
        If e.Data.GetDataPresent(DataFormats.FileDrop, False) = True Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Same handling as FileGrid_DragDrop for files dropped anywhere on the form.
    ''' </summary>
    Private Sub Form1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        Dim drgdstFiles() As String

        ' 将文件名转换成一个字符串数组
        drgdstFiles = e.Data.GetData(DataFormats.FileDrop)
        newRowIndex = FileGrid.RowCount

        Dim drgItem As String
        For Each drgItem In drgdstFiles
            Dim objFI As New FileInfo(drgItem)

            If (Not IsNothing(objFI)) AndAlso (InStr("*.jpg*.jpeg*.gif*.tif*.bmp*.png*.jpg*", "*" & objFI.Extension.ToLower() & "*") > 0) Then
                CNowFileName = objFI.FullName
                Now_Start(CNowFileName, newRowIndex)
                newRowIndex = newRowIndex + 1
            End If

        Next
    End Sub

    Private Sub Form1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        ' 确保是文件被拖进来，如果是，就进行
        If e.Data.GetDataPresent(DataFormats.FileDrop, False) = True Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Stops at once on an empty grid or a reached trial limit. Otherwise it converts in grid
    ''' order.
    ''' </summary>
    Private Sub btnMakePDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMakePDF.Click
        If FileGrid.RowCount = 0 Then Exit Sub
        If (TryEnd <> "") Then
            MsgBox("You have already tried on ''DoImageToPDF'' for " & CStr(Lang1) & " times, please register / purchase it !", MsgBoxStyle.Exclamation, "DoImageToPDF")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Try
            If _outputModeOption = "Single" Then
                ' Filelist is sized to one slot per row and filled in grid order, so the merged
                ' PDF's pages follow the grid.
                ReDim Filelist(FileGrid.RowCount - 1)
                For j1 = 0 To FileGrid.RowCount - 1
                    Filelist(j1) = FileGrid.Rows(j1).Cells(0).Value
                Next
                CreatePDFDocument_DoA4(Filelist, FileGrid.Rows(0).Cells(1).Value)

                Dim destFile As String = FileGrid.Rows(0).Cells(1).Value
                AddWaterMark_Password(destFile)
            ElseIf _outputModeOption = "Batch" Then
                ' Each row is converted and post-processed on its own. An error in one row ends
                ' the loop, so later rows are not converted.
                For j1 = 0 To FileGrid.RowCount - 1
                    ReDim Filelist(0)
                    Filelist(0) = FileGrid.Rows(j1).Cells(0).Value
                    CreatePDFDocument_DoA4(Filelist, FileGrid.Rows(j1).Cells(1).Value)
                    Dim destFile As String = FileGrid.Rows(j1).Cells(1).Value
                    AddWaterMark_Password(destFile)
                Next
            End If
            Me.Cursor = Cursors.Default
            MsgBox("The conversion is finished.", MsgBoxStyle.Information, "Success")
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' Conversion errors reach here after CreatePDFDocument_DoA4 has already shown its own
            ' box.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Status")

        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Shared buffer of source paths. btnMakePDF_Click refills it before each call to
    ''' CreatePDFDocument_DoA4.
    ''' </summary>
    Dim Filelist As String()
    ''' <summary>
    ''' Post-processes one finished PDF in place. It writes the result to Output plus ".BAK",
    ''' deletes Output and renames the copy back. A watermark, forced when Rres is not "Registered",
    ''' takes the password along in the same pass. Encryption alone goes through PDFaddEncryption.
    ''' </summary>
    Public Sub AddWaterMark_Password(ByVal Output As String)
        ' WaterMark
        Dim WmText As String = Setting.txtWaterText.Text.Trim
        If Rres <> "Registered" Then WmText = "Product Not Registered"
        If AddWatermark = "Yes" Or (Rres <> "Registered") Then
            ' Each '@' in the watermark text starts a new watermark line.
            Dim watermarkLines As String() = WmText.Replace("@", vbCrLf).Split(vbCr)

            Dim fsize1 As Single = 0.0
            Dim opacity1 As Single = 0.0
            Dim fColor1 As BaseColor = Nothing
            If IsNumeric(Setting.txtWFontSize.Text) Then
                fsize1 = Setting.txtWFontSize.Text
            End If
            If IsNumeric(Setting.txtWFontOpacity.Text) Then
                ' Opacity is entered as a percentage, so "30" becomes 0.3.
                opacity1 = Setting.txtWFontOpacity.Text / 100
            End If
            Dim rotation1 As Single
            If IsNumeric(Setting.txtWRotation.Text) Then
                rotation1 = Setting.txtWRotation.Text
            End If
            ' A colour name that matches none of the listed names leaves fColor1 as Nothing, which
            ' AddWatermarkText replaces with blue.
            If Not IsNothing(Setting.ddlWFontColor.Text) Then
                If (Setting.ddlWFontColor.Text = "红") Then fColor1 = BaseColor.RED
                If (Setting.ddlWFontColor.Text = "黄") Then fColor1 = BaseColor.YELLOW
                If (Setting.ddlWFontColor.Text = "蓝") Then fColor1 = BaseColor.BLUE
                If (Setting.ddlWFontColor.Text = "绿") Then fColor1 = BaseColor.GREEN
                If (Setting.ddlWFontColor.Text = "黑") Then fColor1 = BaseColor.BLACK
                If (Setting.ddlWFontColor.Text = "白") Then fColor1 = BaseColor.WHITE
            End If
            Dim bf As BaseFont = Nothing
            Try
                ' Only registered users get the TrueType font from the startup folder. If loading
                ' it fails, bf stays Nothing and AddWatermarkText falls back to Helvetica Bold.
                If (Rres = "Registered") Then bf = BaseFont.CreateFont(Application.StartupPath & "\ALITHN.TTF", BaseFont.CP1252, BaseFont.NOT_EMBEDDED)
            Catch ex As Exception
            End Try
            AddWatermarkText(Output, Output & ".BAK", watermarkLines, AddPassword, OwnerPass, UserPass, iPass, bf, fsize1, fColor1, opacity1, rotation1)
            System.IO.File.Delete(Output)
            My.Computer.FileSystem.RenameFile(Output & ".BAK", System.IO.Path.GetFileName(Output))

        ElseIf AddPassword = "Yes" Then
            PDFaddEncryption(Output, Output & ".BAK", UserPass, OwnerPass, iPass)
            System.IO.File.Delete(Output)
            My.Computer.FileSystem.RenameFile(Output & ".BAK", System.IO.Path.GetFileName(Output))
        End If

    End Sub
    ''' <summary>
    ''' Settings read by AddWaterMark_Password. Only the exact text "Yes" turns a feature on. iPass
    ''' is converted to Integer when passed as the permissions value.
    ''' </summary>
    Public AddPassword As String, AddWatermark As String, UserPass As String, OwnerPass As String, iPass As String
    ''' <summary>
    ''' Copies InPath to outputFile with encryption. The True argument selects iTextSharp's stronger
    ''' 128-bit mode.
    ''' </summary>
    Public Sub PDFaddEncryption(ByVal InPath As String, ByVal outputFile As String, ByVal UserPassword As String, ByVal OwnerPassword As String, ByVal iPassword As Integer)
        Try
            Dim reader As New PdfReader(InPath)
            Dim stamper As New PdfStamper(reader, New FileStream(outputFile, FileMode.Create))
            stamper.SetEncryption(True, UserPassword, OwnerPassword, iPassword)
            stamper.Close()
            reader.Close()
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Stamps the text lines centred on every page of sourceFile and writes the result to
    ''' outputFile, encrypting that result when AddPassword is "Yes". A missing font or colour
    ''' becomes Helvetica Bold or blue.
    ''' </summary>
    Public Shared Sub AddWatermarkText _
    (ByVal sourceFile As String, _
     ByVal outputFile As String, _
     ByVal watermarkText As String(), _
     ByVal AddPassword As String, _
    ByVal OwnerPassword As String, _
     ByVal UserPassword As String, _
    ByVal iPassword As Integer, _
Optional ByVal watermarkFont As BaseFont = Nothing, _
Optional ByVal watermarkFontSize As Single = 48, _
Optional ByVal watermarkFontColor As BaseColor = Nothing, _
Optional ByVal watermarkFontOpacity As Single = 0.3, _
Optional ByVal watermarkRotation As Single = 45)
        Dim reader As PdfReader = Nothing
        Dim stamper As PdfStamper = Nothing
        Dim gState As PdfGState = Nothing
        Dim overContent As PdfContentByte = Nothing
        Dim pageSize As iTextSharp.text.Rectangle = Nothing
        Dim y As Single = Nothing
        Dim Span As Single = Nothing
        Dim totalPages As Integer = 0

        Try
            reader = New PdfReader(sourceFile)
            ' Page size includes page rotation. It is read again for every page, because pages may
            ' differ.
            pageSize = reader.GetPageSizeWithRotation(1)
            stamper = New PdfStamper(reader, New FileStream(outputFile, FileMode.Create))

            If (AddPassword = "Yes") Then
                stamper.SetEncryption(True, UserPassword, OwnerPassword, iPassword)
            End If

            If watermarkFont Is Nothing Then
                watermarkFont = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED)
            End If

            If watermarkFontColor Is Nothing Then
                watermarkFontColor = BaseColor.BLUE
            End If

            ' One shared graphics state carries the opacity for both the fill and the stroke of
            ' every page.
            gState = New PdfGState()
            gState.FillOpacity = watermarkFontOpacity
            gState.StrokeOpacity = watermarkFontOpacity

            totalPages = reader.NumberOfPages
            For pageNumber As Integer = 1 To totalPages
                pageSize = reader.GetPageSizeWithRotation(pageNumber)
                overContent = stamper.GetOverContent(pageNumber)
                With overContent
                    ' Saving and restoring the state keeps the opacity and colour from applying to
                    ' anything drawn later.
                    .SaveState()
                    .SetGState(gState)
                    .SetColorFill(watermarkFontColor)

                    .BeginText()
                    .SetFontAndSize(watermarkFont, watermarkFontSize)
                    .SetTextMatrix(30, 30)

                    ' Several lines are centred as a block. Example: font 48, three lines and page
                    ' height 842 give y = 421 + 72 = 493.
                    If watermarkText.Length > 1 Then
                        y = pageSize.Height / 2 + (watermarkFontSize * watermarkText.Length) / 2
                    Else
                        y = pageSize.Height / 2
                    End If

                    For textRow As Integer = 0 To watermarkText.Length - 1
                        If textRow > 0 Then
                            ' Lines are spaced at 1.25 times the font size. With font 48 the spans
                            ' are 0, 60 and 120, which puts the lines at 493, 433 and 373.
                            Span = (textRow * watermarkFontSize) + (watermarkFontSize / 4) * textRow
                        Else
                            Span = 0
                        End If

                        ' Each line is centred on the page's horizontal middle and rotated by
                        ' watermarkRotation degrees.
                        .ShowTextAligned(PdfContentByte.ALIGN_CENTER, watermarkText(textRow), pageSize.Width / 2, y - Span, watermarkRotation)
                    Next
                    .EndText()
                    .RestoreState()
                End With
            Next
            ' The stamper is closed first so that the output is written while the reader is still
            ' open.
            stamper.Close()
            reader.Close()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Moves the selected row up one place by inserting a copy above it and removing the original.
    ''' Example: with A, B, C and C selected, it becomes A, C, B, C and then A, C, B. It indexes
    ''' FileTable.Rows directly, so it relies on grid order matching table order. With no selection,
    ''' the error is swallowed.
    ''' </summary>
    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        Try
            Dim cr As Integer = FileGrid.SelectedRows(0).Index
            If FileGrid.CurrentRow.Index <= 0 Then Exit Sub
            If cr <= 0 Then Exit Sub
            Dim NewRow As DataRow = FileTable.NewRow
            NewRow(0) = FileTable.Rows(cr).Item(0)
            NewRow(1) = FileTable.Rows(cr).Item(1)
            FileTable.Rows.InsertAt(NewRow, cr - 1)
            FileTable.Rows.RemoveAt(cr + 1)
            FileGrid.ClearSelection()
            FileGrid.Rows(cr - 1).Selected = True
            FileGrid.DataSource = FileTable

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Moves the selected row down. Example: with A, B, C and B selected, a copy goes in at index 3
    ''' to give A, B, C, B, and removing index 1 leaves A, C, B. The last row stays put.
    ''' </summary>
    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        Try
            Dim cr As Integer = FileGrid.SelectedRows(0).Index
            If cr = FileTable.Rows.Count - 1 Then Exit Sub
            If cr = -1 Then Exit Sub
            Dim NewRow As DataRow = FileTable.NewRow
            NewRow(0) = FileTable.Rows(cr).Item(0)
            NewRow(1) = FileTable.Rows(cr).Item(1)
            FileTable.Rows.InsertAt(NewRow, cr + 2)
            FileTable.Rows.RemoveAt(cr)
            FileGrid.ClearSelection()
            FileGrid.Rows(cr + 1).Selected = True
            FileGrid.DataSource = FileTable

        Catch ex As Exception

        End Try
    End Sub


End Class

End Namespace
