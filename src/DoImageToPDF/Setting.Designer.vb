Namespace DoImageToPDF
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Setting
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Setting))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtHeight = New System.Windows.Forms.TextBox()
        Me.txtWidth = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rdoA4Z = New System.Windows.Forms.RadioButton()
        Me.rdoCustom = New System.Windows.Forms.RadioButton()
        Me.rdoOld = New System.Windows.Forms.RadioButton()
        Me.rdoA4H = New System.Windows.Forms.RadioButton()
        Me.rdo1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rdoSaveOld = New System.Windows.Forms.RadioButton()
        Me.btnBrowseOut = New System.Windows.Forms.Button()
        Me.rdoSaveNew = New System.Windows.Forms.RadioButton()
        Me.txtOutPut = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdo1to1 = New System.Windows.Forms.RadioButton()
        Me.rdoNto1 = New System.Windows.Forms.RadioButton()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ddlFont = New System.Windows.Forms.ComboBox()
        Me.ddlWFontColor = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtWFontOpacity = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtWRotation = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtWFontSize = New System.Windows.Forms.TextBox()
        Me.txtWaterText = New System.Windows.Forms.TextBox()
        Me.chkAddWater = New System.Windows.Forms.CheckBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.chkAddPassword = New System.Windows.Forms.CheckBox()
        Me.chkAllowDegradedPrinting = New System.Windows.Forms.CheckBox()
        Me.chkAllowAssembly = New System.Windows.Forms.CheckBox()
        Me.chkAllowScreenReaders = New System.Windows.Forms.CheckBox()
        Me.chkAllowFillIn = New System.Windows.Forms.CheckBox()
        Me.chkAllowModifyAnnotations = New System.Windows.Forms.CheckBox()
        Me.chkAllowModifyContents = New System.Windows.Forms.CheckBox()
        Me.chkAllowCopy = New System.Windows.Forms.CheckBox()
        Me.chkAllowPrinting = New System.Windows.Forms.CheckBox()
        Me.txtUserPassword = New System.Windows.Forms.TextBox()
        Me.txtOwnerPassword = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.folderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(3, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(445, 291)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(437, 266)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "基本设置"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtHeight)
        Me.GroupBox3.Controls.Add(Me.txtWidth)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.rdoA4Z)
        Me.GroupBox3.Controls.Add(Me.rdoCustom)
        Me.GroupBox3.Controls.Add(Me.rdoOld)
        Me.GroupBox3.Controls.Add(Me.rdoA4H)
        Me.GroupBox3.Controls.Add(Me.rdo1)
        Me.GroupBox3.Location = New System.Drawing.Point(30, 184)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(381, 68)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "纸张格式"
        '
        'txtHeight
        '
        Me.txtHeight.Location = New System.Drawing.Point(320, 40)
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Size = New System.Drawing.Size(40, 21)
        Me.txtHeight.TabIndex = 2
        '
        'txtWidth
        '
        Me.txtWidth.Location = New System.Drawing.Point(252, 40)
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.Size = New System.Drawing.Size(40, 21)
        Me.txtWidth.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(297, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "H"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(229, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "W"
        '
        'rdoA4Z
        '
        Me.rdoA4Z.AutoSize = True
        Me.rdoA4Z.Location = New System.Drawing.Point(241, 20)
        Me.rdoA4Z.Name = "rdoA4Z"
        Me.rdoA4Z.Size = New System.Drawing.Size(59, 16)
        Me.rdoA4Z.TabIndex = 0
        Me.rdoA4Z.Text = "A4纵向"
        Me.rdoA4Z.UseVisualStyleBackColor = True
        '
        'rdoCustom
        '
        Me.rdoCustom.AutoSize = True
        Me.rdoCustom.Location = New System.Drawing.Point(128, 42)
        Me.rdoCustom.Name = "rdoCustom"
        Me.rdoCustom.Size = New System.Drawing.Size(83, 16)
        Me.rdoCustom.TabIndex = 0
        Me.rdoCustom.Text = "自定义尺寸"
        Me.rdoCustom.UseVisualStyleBackColor = True
        '
        'rdoOld
        '
        Me.rdoOld.AutoSize = True
        Me.rdoOld.Location = New System.Drawing.Point(128, 20)
        Me.rdoOld.Name = "rdoOld"
        Me.rdoOld.Size = New System.Drawing.Size(95, 16)
        Me.rdoOld.TabIndex = 0
        Me.rdoOld.Text = "按第一页格式"
        Me.rdoOld.UseVisualStyleBackColor = True
        '
        'rdoA4H
        '
        Me.rdoA4H.AutoSize = True
        Me.rdoA4H.Location = New System.Drawing.Point(27, 42)
        Me.rdoA4H.Name = "rdoA4H"
        Me.rdoA4H.Size = New System.Drawing.Size(59, 16)
        Me.rdoA4H.TabIndex = 0
        Me.rdoA4H.Text = "A4横向"
        Me.rdoA4H.UseVisualStyleBackColor = True
        '
        'rdo1
        '
        Me.rdo1.AutoSize = True
        Me.rdo1.Checked = True
        Me.rdo1.Location = New System.Drawing.Point(27, 20)
        Me.rdo1.Name = "rdo1"
        Me.rdo1.Size = New System.Drawing.Size(95, 16)
        Me.rdo1.TabIndex = 0
        Me.rdo1.TabStop = True
        Me.rdo1.Text = "按图片原大小"
        Me.rdo1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rdoSaveOld)
        Me.GroupBox2.Controls.Add(Me.btnBrowseOut)
        Me.GroupBox2.Controls.Add(Me.rdoSaveNew)
        Me.GroupBox2.Controls.Add(Me.txtOutPut)
        Me.GroupBox2.Location = New System.Drawing.Point(30, 87)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(381, 91)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "PDF输出文件夹"
        '
        'rdoSaveOld
        '
        Me.rdoSaveOld.AutoSize = True
        Me.rdoSaveOld.Checked = True
        Me.rdoSaveOld.Location = New System.Drawing.Point(27, 18)
        Me.rdoSaveOld.Name = "rdoSaveOld"
        Me.rdoSaveOld.Size = New System.Drawing.Size(119, 16)
        Me.rdoSaveOld.TabIndex = 3
        Me.rdoSaveOld.TabStop = True
        Me.rdoSaveOld.Text = "保存在图片文件夹"
        Me.rdoSaveOld.UseVisualStyleBackColor = True
        '
        'btnBrowseOut
        '
        Me.btnBrowseOut.Location = New System.Drawing.Point(260, 58)
        Me.btnBrowseOut.Name = "btnBrowseOut"
        Me.btnBrowseOut.Size = New System.Drawing.Size(44, 23)
        Me.btnBrowseOut.TabIndex = 2
        Me.btnBrowseOut.Text = "浏览"
        Me.btnBrowseOut.UseVisualStyleBackColor = True
        '
        'rdoSaveNew
        '
        Me.rdoSaveNew.AutoSize = True
        Me.rdoSaveNew.Location = New System.Drawing.Point(27, 39)
        Me.rdoSaveNew.Name = "rdoSaveNew"
        Me.rdoSaveNew.Size = New System.Drawing.Size(119, 16)
        Me.rdoSaveNew.TabIndex = 0
        Me.rdoSaveNew.Text = "另存为其它文件夹"
        Me.rdoSaveNew.UseVisualStyleBackColor = True
        '
        'txtOutPut
        '
        Me.txtOutPut.Location = New System.Drawing.Point(27, 60)
        Me.txtOutPut.Name = "txtOutPut"
        Me.txtOutPut.Size = New System.Drawing.Size(219, 21)
        Me.txtOutPut.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdo1to1)
        Me.GroupBox1.Controls.Add(Me.rdoNto1)
        Me.GroupBox1.Location = New System.Drawing.Point(30, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(381, 67)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "结合方式"
        '
        'rdo1to1
        '
        Me.rdo1to1.AutoSize = True
        Me.rdo1to1.Location = New System.Drawing.Point(27, 41)
        Me.rdo1to1.Name = "rdo1to1"
        Me.rdo1to1.Size = New System.Drawing.Size(185, 16)
        Me.rdo1to1.TabIndex = 0
        Me.rdo1to1.Text = "每张图片转为一个PDF文件"
        Me.rdo1to1.UseVisualStyleBackColor = True
        '
        'rdoNto1
        '
        Me.rdoNto1.AutoSize = True
        Me.rdoNto1.Checked = True
        Me.rdoNto1.Location = New System.Drawing.Point(27, 20)
        Me.rdoNto1.Name = "rdoNto1"
        Me.rdoNto1.Size = New System.Drawing.Size(173, 16)
        Me.rdoNto1.TabIndex = 0
        Me.rdoNto1.TabStop = True
        Me.rdoNto1.Text = "所有图片合为一个PDF文件"
        Me.rdoNto1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(437, 266)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "水印设置"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ddlFont)
        Me.GroupBox4.Controls.Add(Me.ddlWFontColor)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.txtWFontOpacity)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.txtWRotation)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.txtWFontSize)
        Me.GroupBox4.Controls.Add(Me.txtWaterText)
        Me.GroupBox4.Controls.Add(Me.chkAddWater)
        Me.GroupBox4.Location = New System.Drawing.Point(16, 22)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(396, 207)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "水印"
        '
        'ddlFont
        '
        Me.ddlFont.FormattingEnabled = True
        Me.ddlFont.Location = New System.Drawing.Point(242, 177)
        Me.ddlFont.Name = "ddlFont"
        Me.ddlFont.Size = New System.Drawing.Size(121, 20)
        Me.ddlFont.TabIndex = 5
        Me.ddlFont.Visible = False
        '
        'ddlWFontColor
        '
        Me.ddlWFontColor.FormattingEnabled = True
        Me.ddlWFontColor.Location = New System.Drawing.Point(124, 177)
        Me.ddlWFontColor.Name = "ddlWFontColor"
        Me.ddlWFontColor.Size = New System.Drawing.Size(51, 20)
        Me.ddlWFontColor.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(65, 181)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "字体颜色"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(65, 153)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "透明度："
        '
        'txtWFontOpacity
        '
        Me.txtWFontOpacity.Location = New System.Drawing.Point(124, 150)
        Me.txtWFontOpacity.Name = "txtWFontOpacity"
        Me.txtWFontOpacity.Size = New System.Drawing.Size(51, 21)
        Me.txtWFontOpacity.TabIndex = 2
        Me.txtWFontOpacity.Text = "50"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.DarkRed
        Me.Label7.Location = New System.Drawing.Point(179, 155)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(137, 12)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "(0-100,越小越透明)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(190, 125)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "旋转角度"
        '
        'txtWRotation
        '
        Me.txtWRotation.Location = New System.Drawing.Point(249, 122)
        Me.txtWRotation.Name = "txtWRotation"
        Me.txtWRotation.Size = New System.Drawing.Size(58, 21)
        Me.txtWRotation.TabIndex = 2
        Me.txtWRotation.Text = "45"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(65, 125)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "字体大小"
        '
        'txtWFontSize
        '
        Me.txtWFontSize.Location = New System.Drawing.Point(124, 122)
        Me.txtWFontSize.Name = "txtWFontSize"
        Me.txtWFontSize.Size = New System.Drawing.Size(51, 21)
        Me.txtWFontSize.TabIndex = 2
        Me.txtWFontSize.Text = "40"
        '
        'txtWaterText
        '
        Me.txtWaterText.AcceptsReturn = True
        Me.txtWaterText.Location = New System.Drawing.Point(67, 52)
        Me.txtWaterText.Multiline = True
        Me.txtWaterText.Name = "txtWaterText"
        Me.txtWaterText.Size = New System.Drawing.Size(296, 60)
        Me.txtWaterText.TabIndex = 1
        '
        'chkAddWater
        '
        Me.chkAddWater.AutoSize = True
        Me.chkAddWater.Location = New System.Drawing.Point(67, 30)
        Me.chkAddWater.Name = "chkAddWater"
        Me.chkAddWater.Size = New System.Drawing.Size(72, 16)
        Me.chkAddWater.TabIndex = 0
        Me.chkAddWater.Text = "加水印"
        Me.chkAddWater.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.chkAddPassword)
        Me.TabPage3.Controls.Add(Me.chkAllowDegradedPrinting)
        Me.TabPage3.Controls.Add(Me.chkAllowAssembly)
        Me.TabPage3.Controls.Add(Me.chkAllowScreenReaders)
        Me.TabPage3.Controls.Add(Me.chkAllowFillIn)
        Me.TabPage3.Controls.Add(Me.chkAllowModifyAnnotations)
        Me.TabPage3.Controls.Add(Me.chkAllowModifyContents)
        Me.TabPage3.Controls.Add(Me.chkAllowCopy)
        Me.TabPage3.Controls.Add(Me.chkAllowPrinting)
        Me.TabPage3.Controls.Add(Me.txtUserPassword)
        Me.TabPage3.Controls.Add(Me.txtOwnerPassword)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(437, 266)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "PDF属性设置"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'chkAddPassword
        '
        Me.chkAddPassword.AutoSize = True
        Me.chkAddPassword.Location = New System.Drawing.Point(56, 34)
        Me.chkAddPassword.Name = "chkAddPassword"
        Me.chkAddPassword.Size = New System.Drawing.Size(72, 16)
        Me.chkAddPassword.TabIndex = 3
        Me.chkAddPassword.Text = "添加密码"
        Me.chkAddPassword.UseVisualStyleBackColor = True
        '
        'chkAllowDegradedPrinting
        '
        Me.chkAllowDegradedPrinting.AutoSize = True
        Me.chkAllowDegradedPrinting.Location = New System.Drawing.Point(275, 206)
        Me.chkAllowDegradedPrinting.Name = "chkAllowDegradedPrinting"
        Me.chkAllowDegradedPrinting.Size = New System.Drawing.Size(120, 16)
        Me.chkAllowDegradedPrinting.TabIndex = 2
        Me.chkAllowDegradedPrinting.Text = "降级打印(低分辩率)"
        Me.chkAllowDegradedPrinting.UseVisualStyleBackColor = True
        '
        'chkAllowAssembly
        '
        Me.chkAllowAssembly.AutoSize = True
        Me.chkAllowAssembly.Location = New System.Drawing.Point(275, 184)
        Me.chkAllowAssembly.Name = "chkAllowAssembly"
        Me.chkAllowAssembly.Size = New System.Drawing.Size(96, 16)
        Me.chkAllowAssembly.TabIndex = 2
        Me.chkAllowAssembly.Text = "允许文档提取"
        Me.chkAllowAssembly.UseVisualStyleBackColor = True
        '
        'chkAllowScreenReaders
        '
        Me.chkAllowScreenReaders.AutoSize = True
        Me.chkAllowScreenReaders.Location = New System.Drawing.Point(275, 162)
        Me.chkAllowScreenReaders.Name = "chkAllowScreenReaders"
        Me.chkAllowScreenReaders.Size = New System.Drawing.Size(96, 16)
        Me.chkAllowScreenReaders.TabIndex = 2
        Me.chkAllowScreenReaders.Text = "允许辅助提取"
        Me.chkAllowScreenReaders.UseVisualStyleBackColor = True
        '
        'chkAllowFillIn
        '
        Me.chkAllowFillIn.AutoSize = True
        Me.chkAllowFillIn.Location = New System.Drawing.Point(275, 140)
        Me.chkAllowFillIn.Name = "chkAllowFillIn"
        Me.chkAllowFillIn.Size = New System.Drawing.Size(96, 16)
        Me.chkAllowFillIn.TabIndex = 2
        Me.chkAllowFillIn.Text = "允许填写表单"
        Me.chkAllowFillIn.UseVisualStyleBackColor = True
        '
        'chkAllowModifyAnnotations
        '
        Me.chkAllowModifyAnnotations.AutoSize = True
        Me.chkAllowModifyAnnotations.Location = New System.Drawing.Point(275, 118)
        Me.chkAllowModifyAnnotations.Name = "chkAllowModifyAnnotations"
        Me.chkAllowModifyAnnotations.Size = New System.Drawing.Size(96, 16)
        Me.chkAllowModifyAnnotations.TabIndex = 2
        Me.chkAllowModifyAnnotations.Text = "允许添加注释"
        Me.chkAllowModifyAnnotations.UseVisualStyleBackColor = True
        '
        'chkAllowModifyContents
        '
        Me.chkAllowModifyContents.AutoSize = True
        Me.chkAllowModifyContents.Location = New System.Drawing.Point(275, 96)
        Me.chkAllowModifyContents.Name = "chkAllowModifyContents"
        Me.chkAllowModifyContents.Size = New System.Drawing.Size(96, 16)
        Me.chkAllowModifyContents.TabIndex = 2
        Me.chkAllowModifyContents.Text = "允许更改内容"
        Me.chkAllowModifyContents.UseVisualStyleBackColor = True
        '
        'chkAllowCopy
        '
        Me.chkAllowCopy.AutoSize = True
        Me.chkAllowCopy.Location = New System.Drawing.Point(275, 74)
        Me.chkAllowCopy.Name = "chkAllowCopy"
        Me.chkAllowCopy.Size = New System.Drawing.Size(72, 16)
        Me.chkAllowCopy.TabIndex = 2
        Me.chkAllowCopy.Text = "允许复制"
        Me.chkAllowCopy.UseVisualStyleBackColor = True
        '
        'chkAllowPrinting
        '
        Me.chkAllowPrinting.AutoSize = True
        Me.chkAllowPrinting.Location = New System.Drawing.Point(275, 52)
        Me.chkAllowPrinting.Name = "chkAllowPrinting"
        Me.chkAllowPrinting.Size = New System.Drawing.Size(72, 16)
        Me.chkAllowPrinting.TabIndex = 2
        Me.chkAllowPrinting.Text = "允许打印"
        Me.chkAllowPrinting.UseVisualStyleBackColor = True
        '
        'txtUserPassword
        '
        Me.txtUserPassword.Location = New System.Drawing.Point(122, 136)
        Me.txtUserPassword.Name = "txtUserPassword"
        Me.txtUserPassword.Size = New System.Drawing.Size(100, 21)
        Me.txtUserPassword.TabIndex = 1
        '
        'txtOwnerPassword
        '
        Me.txtOwnerPassword.Location = New System.Drawing.Point(122, 113)
        Me.txtOwnerPassword.Name = "txtOwnerPassword"
        Me.txtOwnerPassword.Size = New System.Drawing.Size(100, 21)
        Me.txtOwnerPassword.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(41, 139)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "用户密码"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(41, 116)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 12)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "所有者密码"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(90, 309)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "确定"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(215, 309)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "取消"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Setting
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(460, 348)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Setting"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "设置"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoSaveNew As System.Windows.Forms.RadioButton
    Friend WithEvents rdo1to1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoNto1 As System.Windows.Forms.RadioButton
    Private WithEvents folderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnBrowseOut As System.Windows.Forms.Button
    Friend WithEvents txtOutPut As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSaveOld As System.Windows.Forms.RadioButton
    Friend WithEvents rdoA4Z As System.Windows.Forms.RadioButton
    Friend WithEvents rdoCustom As System.Windows.Forms.RadioButton
    Friend WithEvents rdoOld As System.Windows.Forms.RadioButton
    Friend WithEvents rdoA4H As System.Windows.Forms.RadioButton
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents txtWidth As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtWRotation As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtWFontSize As System.Windows.Forms.TextBox
    Friend WithEvents txtWaterText As System.Windows.Forms.TextBox
    Friend WithEvents chkAddWater As System.Windows.Forms.CheckBox
    Friend WithEvents ddlWFontColor As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtWFontOpacity As System.Windows.Forms.TextBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkAllowDegradedPrinting As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllowAssembly As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllowScreenReaders As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllowFillIn As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllowModifyAnnotations As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllowModifyContents As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllowCopy As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllowPrinting As System.Windows.Forms.CheckBox
    Friend WithEvents txtUserPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtOwnerPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkAddPassword As System.Windows.Forms.CheckBox
    Friend WithEvents ddlFont As System.Windows.Forms.ComboBox
End Class
End Namespace
