Imports System.Collections.Concurrent
Imports System.Reflection
Imports DoImageToPDF
Imports iTextSharp.text.pdf

''' <summary>
''' Runs the program's forms on one UI thread, starts Form1's default instance as the program
''' does, answers the modal dialogs its handlers open, and makes pictures to list.
''' </summary>
Public Module UI
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private ReadOnly Worker As Threading.Thread = StartWorker()
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
    Public ReadOnly Temp As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "DoImageToPDF.Tests", Guid.NewGuid().ToString("N"))).FullName

    Private Function StartWorker() As Threading.Thread
        Dim t As New Threading.Thread(Sub()
                                          For Each job As Action In Work.GetConsumingEnumerable()
                                              job()
                                          Next
                                      End Sub)
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        Return t
    End Function

    ''' <summary>Runs body on the UI thread and rethrows what it throws.</summary>
    Public Sub OnUI(ByVal body As Action)
        Dim failure As Exception = Nothing
        Using done As New Threading.ManualResetEventSlim
            Work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>The main window: Form1's default instance, which Setting writes to.</summary>
    Public Function Main() As Form1
        Return My.MyProject.Forms.Form1
    End Function

    ''' <summary>
    ''' Stores count as the runs so far, then starts a new main window and its dialogs as the
    ''' program does; returns what its boxes and dialogs said.
    ''' </summary>
    Public Function Start(ByVal count As Integer) As List(Of String)
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SaveFolder").SetValue("CWLast", count)
        My.MyProject.Forms.Form1 = Nothing
        My.MyProject.Forms.Setting = Nothing
        Return Answer(Sub() Main().Show())
    End Function

    Public Function RunCount() As Integer
        Return CInt(Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SaveFolder").GetValue("CWLast"))
    End Function

    ''' <summary>
    ''' Runs open; each modal dialog it leads to is recorded (a message box by its text, another
    ''' form by its type name) and handed to answerer, or closed when there is none or it is a
    ''' message box. A dialog still open on a later tick is closed.
    ''' </summary>
    Public Function Answer(ByVal open As Action, Optional ByVal answerer As Action(Of Form) = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim handled As New List(Of Form)
        Dim ticker As New Timer With {.Interval = 150}
        AddHandler ticker.Tick, Sub()
                                    Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                                    If dialog Is Nothing Then Exit Sub
                                    If handled.Contains(dialog) Then
                                        dialog.Close()
                                        Exit Sub
                                    End If
                                    handled.Add(dialog)
                                    Dim text As FieldInfo = dialog.GetType().GetField("msgbox_text", Hidden)
                                    seen.Add(If(text Is Nothing, dialog.GetType().Name, CStr(text.GetValue(dialog))))
                                    If answerer Is Nothing OrElse text IsNot Nothing Then
                                        dialog.Close()
                                    Else
                                        dialog.BeginInvoke(answerer, dialog)
                                    End If
                                End Sub
        ticker.Start()
        Try
            open()
        Finally
            ticker.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>Answers an open-file dialog with these files.</summary>
    Public Function PickFiles(ByVal ParamArray files As String()) As Action(Of Form)
        Return Sub(dialog)
                   Dim names As ComboBox = GetType(FileDialog).GetField("fileNameComboBox", Hidden).GetValue(Owner(dialog))
                   names.Text = String.Join(" ", files.Select(Function(f) """" & f & """"))
                   CType(dialog.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    ''' <summary>Answers a folder dialog with this folder.</summary>
    Public Function PickFolder(ByVal folder As String) As Action(Of Form)
        Return Sub(dialog)
                   CType(Owner(dialog), FolderBrowserDialog).SelectedPath = folder
                   CType(dialog.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    Private Function Owner(ByVal dialog As Form) As CommonDialog
        Return dialog.GetType().GetField("owner", Hidden).GetValue(dialog)
    End Function

    ''' <summary>Opens the settings dialog from the Setting button, changes it and clicks OK.</summary>
    Public Function Settings(ByVal change As Action(Of Setting)) As List(Of String)
        Return Answer(Sub() Click("btnSetting"), Sub(dialog)
                                                     change(CType(dialog, Setting))
                                                     CType(dialog, Setting).btnOk.PerformClick()
                                                 End Sub)
    End Function

    ''' <summary>Drops files on a control, through its own DragDrop event.</summary>
    Public Sub Drop(ByVal target As Control, ByVal ParamArray files As String())
        Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.All, DragDropEffects.All)
        GetType(Control).GetMethod("OnDragDrop", Hidden).Invoke(target, New Object() {e})
    End Sub

    ''' <summary>Clicks a control of Form1's by name, the way a user does.</summary>
    Public Sub Click(ByVal name As String)
        CType(Main().Controls(name), Button).PerformClick()
    End Sub

    ''' <summary>Column c of every row of the list.</summary>
    Public Function Column(ByVal c As Integer) As String()
        Return Main().FileGrid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(c).Value)).ToArray()
    End Function

    ''' <summary>
    ''' Runs act and returns what it handed to Process.Start, as the recorders saw it. Mono 6.8 here never
    ''' passes a document or an address on to the desktop's opener; it runs an executable of that
    ''' name instead (an address is looked up on PATH), so each target gets a recorder there.
    ''' </summary>
    Public Function Opened(ByVal act As Action, ByVal ParamArray targets As String()) As String()
        Dim log As String = Path.Combine(Temp, "opened.txt")
        Dim made As New List(Of String)
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(Temp) Then
            Environment.SetEnvironmentVariable("PATH", Temp & ":" & Environment.GetEnvironmentVariable("PATH"))
        End If
        For Each target As String In targets
            Dim recorder As String = If(target.Contains("://"), Path.Combine(Temp, target.Replace("://", ":/")), target)
            If Not Directory.Exists(Path.GetDirectoryName(recorder)) Then made.Add(Directory.CreateDirectory(Path.GetDirectoryName(recorder)).FullName)
            File.WriteAllText(recorder, "#!/bin/sh" & vbLf & "echo ""$0"" >> '" & log & "'" & vbLf)
            Process.Start("chmod", "+x '" & recorder & "'").WaitForExit()
            If Not target.Contains("://") Then made.Add(recorder)
        Next
        File.Delete(log)
        Try
            Answer(act)
            Dim waited As Integer = 0
            While Not File.Exists(log) AndAlso waited < 10000
                Threading.Thread.Sleep(100)
                waited += 100
            End While
            Threading.Thread.Sleep(200)
            Return If(File.Exists(log), File.ReadAllLines(log), New String() {}).Select(Function(run) If(run.StartsWith(Temp & "/http"), run.Substring(Temp.Length + 1), run)).ToArray()
        Finally
            For Each m As String In made.AsEnumerable().Reverse()
                If File.Exists(m) Then File.Delete(m) Else Directory.Delete(m, True)
            Next
        End Try
    End Function

    ''' <summary>The picture drawn on a page of a PDF: the first image that its resources name.</summary>
    Public Function PageImage(ByVal reader As PdfReader, ByVal page As Integer) As PRStream
        Dim pictures As PdfDictionary = reader.GetPageN(page).GetAsDict(PdfName.Resources).GetAsDict(PdfName.Xobject)
        Return CType(PdfReader.GetPdfObject(pictures.Get(pictures.Keys.Cast(Of PdfName)().First())), PRStream)
    End Function

    ''' <summary>Makes a one-colour picture in a new folder; the extension picks the format.</summary>
    Public Function Picture(ByVal name As String, ByVal w As Integer, ByVal h As Integer, Optional ByVal folder As String = Nothing) As String
        Dim file As String = Path.Combine(If(folder, Directory.CreateDirectory(Path.Combine(Temp, Guid.NewGuid().ToString("N"))).FullName), name)
        Using bmp As New Bitmap(w, h)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.SteelBlue)
            End Using
            Select Case Path.GetExtension(name)
                Case ".jpg" : bmp.Save(file, Imaging.ImageFormat.Jpeg)
                Case ".bmp" : bmp.Save(file, Imaging.ImageFormat.Bmp)
                Case Else : bmp.Save(file, Imaging.ImageFormat.Png)
            End Select
        End Using
        Return file
    End Function
End Module
