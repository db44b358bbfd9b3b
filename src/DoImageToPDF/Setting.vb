' Collects PDF conversion settings and hands them to Form1 through its shared fields. On load, the
' form fills the colour and font lists and sets which dependent controls are enabled from their
' checkboxes. The two CheckedChanged helpers keep that enabled state up to date afterwards. OK
' first checks the output folder and then maps each radio group to a fixed option string. It also
' packs the permission checkboxes into one number, and FormStartCopy then rewrites the grid's
' output column before the dialog closes.
Imports System.Drawing.Text
Imports iTextSharp.text.pdf
Namespace DoImageToPDF
''' <summary>
''' Settings dialog. OK copies every choice into shared fields on Form1 and renames the output
''' column of its grid. Cancel changes nothing.
''' </summary>
Public Class Setting

    Private Sub Setting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Clearing first means the colour list holds exactly these six entries, in this order, on
        ' every load.
        Me.ddlWFontColor.Items.Clear()
        Me.ddlWFontColor.Items.Add("白")
        Me.ddlWFontColor.Items.Add("黑")
        Me.ddlWFontColor.Items.Add("红")
        Me.ddlWFontColor.Items.Add("黄")
        Me.ddlWFontColor.Items.Add("绿")
        Me.ddlWFontColor.Items.Add("蓝")

        ' Load applies the same enabling rules the CheckedChanged handlers use, so dependent
        ' controls match the initial check states before the user touches anything.
        txtHeight.Enabled = rdoCustom.Checked
        txtWidth.Enabled = rdoCustom.Checked
        WaterMark_Enabled()
        Password_Enabled()

        ' The watermark group is editable only when Form1.Rres equals this exact text. Any
        ' other value, including an empty one, disables it.
        If Form1.Rres <> "只允许修改基本设置。" Then
            GroupBox4.Enabled = False
        Else
            GroupBox4.Enabled = True
        End If
        InitFont()

    End Sub
    ''' <summary>
    ''' Adds the name of every installed font family to ddlFont without clearing it first; the
    ''' collection is disposed once the names, which are plain strings, have been copied.
    ''' </summary>
    Sub InitFont()

        Dim ifc As New InstalledFontCollection()
        Dim mems() As FontFamily = ifc.Families
        For Each fy As FontFamily In mems
            Me.ddlFont.Items.Add(fy.Name)
        Next fy
        ifc.Dispose()

    End Sub
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        ' With the save-as option chosen and no folder given, the handler returns before writing
        ' any field, so the dialog stays open and Form1 keeps its earlier settings.
        If txtOutPut.Text = "" AndAlso rdoSaveNew.Checked = True Then
            MsgBox("请选择文件另存位置", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        If rdoSaveOld.Checked = True Then
            ' An empty value stands for saving beside the source; the trailing backslash added
            ' below lets a file name be appended directly. If neither radio is checked, the old
            ' value is kept.
            Form1.Set_SaveFolder = ""
        ElseIf rdoSaveNew.Checked = True Then
            Form1.Set_SaveFolder = txtOutPut.Text & "\"
        End If

        ' Only the first checked radio in this chain is used; if none is checked, _pageSizeOption
        ' keeps its previous value.
        If rdo1.Checked = True Then
            Form1._pageSizeOption = "Same as each pic"
        ElseIf rdoA4H.Checked = True Then
            Form1._pageSizeOption = "Fit to A4"
        ElseIf rdoA4Z.Checked = True Then
            Form1._pageSizeOption = "A4Z"
        ElseIf rdoCustom.Checked = True Then
            Form1._pageSizeOption = "Custom Size"
        ElseIf rdoOld.Checked = True Then
            Form1._pageSizeOption = "AutoSize"
        End If

        If rdoNto1.Checked = True Then
            Form1._outputModeOption = "Single"
        End If
        If rdo1to1.Checked = True Then
            Form1._outputModeOption = "Batch"
        End If

        ' These flags are stored as "Yes" or an empty string rather than as Boolean values.
        If chkAddWater.Checked = True Then
            Form1.AddWatermark = "Yes"
        Else
            Form1.AddWatermark = ""
        End If

        If chkAddPassword.Checked = True Then
            Form1.AddPassword = "Yes"
            ' The permission flags are OR-ed into one integer and passed on as its decimal text.
            ' ALLOW_PRINTING already holds the ALLOW_DEGRADED_PRINTING bit. Example: printing and
            ' copy give 2052 Or 16 = 2068.
            Dim i As Integer = 0
            If chkAllowPrinting.Checked = True Then
                i = PdfWriter.ALLOW_PRINTING
            End If
            If chkAllowCopy.Checked = True Then
                i = i Or PdfWriter.ALLOW_COPY
            End If
            If chkAllowModifyContents.Checked = True Then
                i = i Or PdfWriter.ALLOW_MODIFY_CONTENTS
            End If
            If chkAllowModifyAnnotations.Checked = True Then
                i = i Or PdfWriter.ALLOW_MODIFY_ANNOTATIONS
            End If
            If chkAllowFillIn.Checked = True Then
                i = i Or PdfWriter.ALLOW_FILL_IN
            End If
            If chkAllowScreenReaders.Checked = True Then
                i = i Or PdfWriter.ALLOW_SCREENREADERS
            End If
            If chkAllowAssembly.Checked = True Then
                i = i Or PdfWriter.ALLOW_ASSEMBLY
            End If
            If chkAllowDegradedPrinting.Checked = True Then
                i = i Or PdfWriter.ALLOW_DEGRADED_PRINTING
            End If
            ' With passwords on and no permission box ticked, the text passed on is "0".
            Form1.iPass = CStr(i)
            Form1.OwnerPass = Me.txtOwnerPassword.Text
            Form1.UserPass = Me.txtUserPassword.Text
        Else
            ' Turning passwords off clears both passwords to Nothing but leaves iPass as it was.
            Form1.AddPassword = ""
            Form1.OwnerPass = Nothing
            Form1.UserPass = Nothing
        End If

        ' Runs after every field is set and before closing, so the grid shows names for the newly
        ' chosen mode and folder.
        FormStartCopy()

        Me.Close()

    End Sub
    Private Sub FormStartCopy()
        ' With an empty grid there is nothing to rename; the mode fields were already set by
        ' btnOk.
        If Form1.FileGrid.RowCount = 0 Then Exit Sub
        If rdoNto1.Checked Then
            Form1._outputModeOption = "Single"
            ' All rows get one name, built from row 0 only. The picture extension is kept.
            ' "C:\pics\a.jpg" gives "a.jpg", so the output is "<folder>\a.jpg.pdf". When the path
            ' has no separator, InStrRev returns 0 and the whole path is used.
            Dim mystr As String = Form1.FileGrid.Item(0, 0).Value
            Dim tmpStr As String = Mid(mystr, InStrRev(mystr, IO.Path.DirectorySeparatorChar) + 1)

            If Form1.FileGrid.RowCount > 0 Then
                For i As Integer = 0 To Form1.FileGrid.RowCount - 1
                    If rdoSaveOld.Checked Then
                        ' With the old-folder option, every row gets row 0's full source path plus
                        ' ".pdf", for example "C:\pics\a.jpg.pdf".
                        Form1.FileGrid.Item(1, i).Value = Form1.FileGrid.Item(0, 0).Value & ".pdf"
                    Else
                        Form1.FileGrid.Item(1, i).Value = txtOutPut.Text & "\" & tmpStr & ".pdf"
                    End If

                Next
            End If
        End If
        ' Each row is named from its own source path. For example, "C:\pics\b.png" with folder
        ' "D:\out" gives "D:\out\b.png.pdf", and the old-folder option gives "C:\pics\b.png.pdf".
        If rdo1to1.Checked Then
            Form1._outputModeOption = "Batch"
            If Form1.FileGrid.RowCount > 0 Then
                For i As Integer = 0 To Form1.FileGrid.RowCount - 1
                    If rdoSaveOld.Checked Then
                        Form1.FileGrid.Item(1, i).Value = Form1.FileGrid.Item(0, i).Value & ".pdf"
                    Else
                        Dim mystr As String = Form1.FileGrid.Item(0, i).Value
                        Dim tmpStr As String = Mid(mystr, InStrRev(mystr, IO.Path.DirectorySeparatorChar) + 1)
                        Form1.FileGrid.Item(1, i).Value = txtOutPut.Text & "\" & tmpStr & ".pdf"
                    End If

                Next
            End If
        End If

    End Sub
    ''' <summary>
    ''' Only an OK result overwrites the text box, so cancelling the folder picker keeps the
    ''' previous path.
    ''' </summary>
    Private Sub btnBrowseOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseOut.Click
        Dim myresult As DialogResult
        myresult = folderBrowserDialog1.ShowDialog()
        If myresult = Windows.Forms.DialogResult.OK Then
            txtOutPut.Text = folderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Width and height are editable only while the custom size option is selected.
    ''' </summary>
    Private Sub rdoCustom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoCustom.CheckedChanged
        If rdoCustom.Checked = True Then
            txtWidth.Enabled = True
            txtHeight.Enabled = True
        Else
            txtWidth.Enabled = False
            txtHeight.Enabled = False
        End If
    End Sub

    Private Sub chkAddPassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAddPassword.CheckedChanged
        Password_Enabled()
    End Sub
    ''' <summary>
    ''' Enables the eight permission boxes and both password fields together from chkAddPassword. It
    ''' is called from Load and from that checkbox's handler, so their state follows the checkbox.
    ''' </summary>
    Sub Password_Enabled()

        chkAllowPrinting.Enabled = chkAddPassword.Checked
        chkAllowCopy.Enabled = chkAddPassword.Checked
        chkAllowModifyContents.Enabled = chkAddPassword.Checked
        chkAllowModifyAnnotations.Enabled = chkAddPassword.Checked
        chkAllowFillIn.Enabled = chkAddPassword.Checked
        chkAllowScreenReaders.Enabled = chkAddPassword.Checked
        chkAllowAssembly.Enabled = chkAddPassword.Checked
        chkAllowDegradedPrinting.Enabled = chkAddPassword.Checked

        txtOwnerPassword.Enabled = chkAddPassword.Checked
        txtUserPassword.Enabled = chkAddPassword.Checked

    End Sub

    Private Sub chkAddWater_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAddWater.CheckedChanged
        WaterMark_Enabled()
    End Sub
    ''' <summary>
    ''' Enables the watermark text, size, rotation, opacity and colour controls from chkAddWater. It
    ''' is called from Load and from that checkbox's handler.
    ''' </summary>
    Sub WaterMark_Enabled()
        txtWaterText.Enabled = chkAddWater.Checked
        txtWFontSize.Enabled = chkAddWater.Checked
        txtWRotation.Enabled = chkAddWater.Checked
        txtWFontOpacity.Enabled = chkAddWater.Checked
        ddlWFontColor.Enabled = chkAddWater.Checked
    End Sub
End Class
End Namespace
