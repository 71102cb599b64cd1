<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ButtonDirectPrn = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.NumericUpDownL = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownH = New System.Windows.Forms.NumericUpDown()
        Me.TextBoxBarcodeMake = New System.Windows.Forms.TextBox()
        Me.RadioButton39 = New System.Windows.Forms.RadioButton()
        Me.RadioButton25 = New System.Windows.Forms.RadioButton()
        Me.RadioButton128 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.gaod = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxBarcode = New System.Windows.Forms.TextBox()
        Me.Button25code = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ButtonPrnNetPrint = New System.Windows.Forms.Button()
        Me.TextBoxNetPrn = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ButtonCfgUsb = New System.Windows.Forms.Button()
        Me.Button39code = New System.Windows.Forms.Button()
        Me.ButtonBarcodes = New System.Windows.Forms.Button()
        Me.ButtonSpecFun = New System.Windows.Forms.Button()
        Me.ButtonCash = New System.Windows.Forms.Button()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.NumericUpDownFontsize = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.CheckBoxBold = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.RadioButtonSocket = New System.Windows.Forms.RadioButton()
        Me.TextBoxPort = New System.Windows.Forms.TextBox()
        Me.TextBoxIP = New System.Windows.Forms.TextBox()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.TextBoxPortDR = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumericUpDownL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.NumericUpDownFontsize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(305, 12)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(366, 212)
        Me.TextBox1.TabIndex = 0
        '
        'ButtonDirectPrn
        '
        Me.ButtonDirectPrn.Location = New System.Drawing.Point(12, 405)
        Me.ButtonDirectPrn.Name = "ButtonDirectPrn"
        Me.ButtonDirectPrn.Size = New System.Drawing.Size(153, 54)
        Me.ButtonDirectPrn.TabIndex = 1
        Me.ButtonDirectPrn.Text = "直接端口驱动"
        Me.ButtonDirectPrn.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LinkLabel1)
        Me.GroupBox1.Controls.Add(Me.NumericUpDownL)
        Me.GroupBox1.Controls.Add(Me.NumericUpDownH)
        Me.GroupBox1.Controls.Add(Me.TextBoxBarcodeMake)
        Me.GroupBox1.Controls.Add(Me.RadioButton39)
        Me.GroupBox1.Controls.Add(Me.RadioButton25)
        Me.GroupBox1.Controls.Add(Me.RadioButton128)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.gaod)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TextBoxBarcode)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 23)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(260, 201)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "条码"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(217, 23)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(41, 12)
        Me.LinkLabel1.TabIndex = 10
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "停车票"
        '
        'NumericUpDownL
        '
        Me.NumericUpDownL.Location = New System.Drawing.Point(56, 104)
        Me.NumericUpDownL.Name = "NumericUpDownL"
        Me.NumericUpDownL.Size = New System.Drawing.Size(120, 21)
        Me.NumericUpDownL.TabIndex = 9
        Me.NumericUpDownL.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDownH
        '
        Me.NumericUpDownH.Location = New System.Drawing.Point(56, 79)
        Me.NumericUpDownH.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDownH.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownH.Name = "NumericUpDownH"
        Me.NumericUpDownH.Size = New System.Drawing.Size(120, 21)
        Me.NumericUpDownH.TabIndex = 8
        Me.NumericUpDownH.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'TextBoxBarcodeMake
        '
        Me.TextBoxBarcodeMake.Location = New System.Drawing.Point(18, 150)
        Me.TextBoxBarcodeMake.Multiline = True
        Me.TextBoxBarcodeMake.Name = "TextBoxBarcodeMake"
        Me.TextBoxBarcodeMake.Size = New System.Drawing.Size(223, 45)
        Me.TextBoxBarcodeMake.TabIndex = 7
        '
        'RadioButton39
        '
        Me.RadioButton39.AutoSize = True
        Me.RadioButton39.Location = New System.Drawing.Point(172, 53)
        Me.RadioButton39.Name = "RadioButton39"
        Me.RadioButton39.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton39.TabIndex = 6
        Me.RadioButton39.Text = "Code39"
        Me.RadioButton39.UseVisualStyleBackColor = True
        '
        'RadioButton25
        '
        Me.RadioButton25.AutoSize = True
        Me.RadioButton25.Checked = True
        Me.RadioButton25.Location = New System.Drawing.Point(125, 53)
        Me.RadioButton25.Name = "RadioButton25"
        Me.RadioButton25.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton25.TabIndex = 5
        Me.RadioButton25.TabStop = True
        Me.RadioButton25.Text = "I2/5"
        Me.RadioButton25.UseVisualStyleBackColor = True
        '
        'RadioButton128
        '
        Me.RadioButton128.AutoSize = True
        Me.RadioButton128.Location = New System.Drawing.Point(54, 53)
        Me.RadioButton128.Name = "RadioButton128"
        Me.RadioButton128.Size = New System.Drawing.Size(65, 16)
        Me.RadioButton128.TabIndex = 4
        Me.RadioButton128.Text = "Code128"
        Me.RadioButton128.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(21, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "长度"
        '
        'gaod
        '
        Me.gaod.AutoSize = True
        Me.gaod.Location = New System.Drawing.Point(21, 81)
        Me.gaod.Name = "gaod"
        Me.gaod.Size = New System.Drawing.Size(29, 12)
        Me.gaod.TabIndex = 2
        Me.gaod.Text = "高度"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "格式"
        '
        'TextBoxBarcode
        '
        Me.TextBoxBarcode.Location = New System.Drawing.Point(18, 20)
        Me.TextBoxBarcode.Name = "TextBoxBarcode"
        Me.TextBoxBarcode.Size = New System.Drawing.Size(197, 21)
        Me.TextBoxBarcode.TabIndex = 0
        Me.TextBoxBarcode.Text = "123456789"
        '
        'Button25code
        '
        Me.Button25code.Location = New System.Drawing.Point(24, 268)
        Me.Button25code.Name = "Button25code"
        Me.Button25code.Size = New System.Drawing.Size(119, 42)
        Me.Button25code.TabIndex = 6
        Me.Button25code.Text = "25条码" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[最大27个数字]"
        Me.Button25code.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(253, -1)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 12)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "打印机连接字串"
        '
        'ButtonPrnNetPrint
        '
        Me.ButtonPrnNetPrint.Location = New System.Drawing.Point(24, 235)
        Me.ButtonPrnNetPrint.Name = "ButtonPrnNetPrint"
        Me.ButtonPrnNetPrint.Size = New System.Drawing.Size(87, 21)
        Me.ButtonPrnNetPrint.TabIndex = 9
        Me.ButtonPrnNetPrint.Text = "网络打印机"
        Me.ButtonPrnNetPrint.UseVisualStyleBackColor = True
        '
        'TextBoxNetPrn
        '
        Me.TextBoxNetPrn.Location = New System.Drawing.Point(117, 235)
        Me.TextBoxNetPrn.Name = "TextBoxNetPrn"
        Me.TextBoxNetPrn.Size = New System.Drawing.Size(344, 21)
        Me.TextBoxNetPrn.TabIndex = 10
        Me.TextBoxNetPrn.Text = "\\127.0.0.1\x"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 376)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(666, 10)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        '
        'ButtonCfgUsb
        '
        Me.ButtonCfgUsb.Location = New System.Drawing.Point(611, 403)
        Me.ButtonCfgUsb.Name = "ButtonCfgUsb"
        Me.ButtonCfgUsb.Size = New System.Drawing.Size(47, 56)
        Me.ButtonCfgUsb.TabIndex = 12
        Me.ButtonCfgUsb.Text = "USB"
        Me.ButtonCfgUsb.UseVisualStyleBackColor = True
        '
        'Button39code
        '
        Me.Button39code.Location = New System.Drawing.Point(171, 405)
        Me.Button39code.Name = "Button39code"
        Me.Button39code.Size = New System.Drawing.Size(84, 54)
        Me.Button39code.TabIndex = 14
        Me.Button39code.Text = "Code39"
        Me.Button39code.UseVisualStyleBackColor = True
        '
        'ButtonBarcodes
        '
        Me.ButtonBarcodes.Location = New System.Drawing.Point(24, 316)
        Me.ButtonBarcodes.Name = "ButtonBarcodes"
        Me.ButtonBarcodes.Size = New System.Drawing.Size(119, 42)
        Me.ButtonBarcodes.TabIndex = 15
        Me.ButtonBarcodes.Text = "--条码"
        Me.ButtonBarcodes.UseVisualStyleBackColor = True
        '
        'ButtonSpecFun
        '
        Me.ButtonSpecFun.Location = New System.Drawing.Point(160, 268)
        Me.ButtonSpecFun.Name = "ButtonSpecFun"
        Me.ButtonSpecFun.Size = New System.Drawing.Size(86, 42)
        Me.ButtonSpecFun.TabIndex = 16
        Me.ButtonSpecFun.Text = "特殊功能"
        Me.ButtonSpecFun.UseVisualStyleBackColor = True
        '
        'ButtonCash
        '
        Me.ButtonCash.Location = New System.Drawing.Point(160, 316)
        Me.ButtonCash.Name = "ButtonCash"
        Me.ButtonCash.Size = New System.Drawing.Size(86, 42)
        Me.ButtonCash.TabIndex = 17
        Me.ButtonCash.Text = "钱箱"
        Me.ButtonCash.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(551, 259)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton1.TabIndex = 19
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "直接端口"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(551, 303)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton2.TabIndex = 20
        Me.RadioButton2.Text = "两者"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(551, 281)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton3.TabIndex = 21
        Me.RadioButton3.Text = "\\共享\x"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'NumericUpDownFontsize
        '
        Me.NumericUpDownFontsize.Location = New System.Drawing.Point(140, 65)
        Me.NumericUpDownFontsize.Name = "NumericUpDownFontsize"
        Me.NumericUpDownFontsize.Size = New System.Drawing.Size(54, 21)
        Me.NumericUpDownFontsize.TabIndex = 22
        Me.NumericUpDownFontsize.Value = New Decimal(New Integer() {16, 0, 0, 0})
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RadioButton6)
        Me.GroupBox3.Controls.Add(Me.RadioButton5)
        Me.GroupBox3.Controls.Add(Me.RadioButton4)
        Me.GroupBox3.Controls.Add(Me.CheckBoxBold)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.NumericUpDownFontsize)
        Me.GroupBox3.Location = New System.Drawing.Point(274, 268)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(200, 100)
        Me.GroupBox3.TabIndex = 23
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "对齐/字号/粗体"
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(31, 68)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(35, 16)
        Me.RadioButton6.TabIndex = 27
        Me.RadioButton6.Text = "右"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(31, 48)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(35, 16)
        Me.RadioButton5.TabIndex = 26
        Me.RadioButton5.Text = "中"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Checked = True
        Me.RadioButton4.Location = New System.Drawing.Point(31, 27)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(35, 16)
        Me.RadioButton4.TabIndex = 25
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "左"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'CheckBoxBold
        '
        Me.CheckBoxBold.AutoSize = True
        Me.CheckBoxBold.Location = New System.Drawing.Point(107, 28)
        Me.CheckBoxBold.Name = "CheckBoxBold"
        Me.CheckBoxBold.Size = New System.Drawing.Size(48, 16)
        Me.CheckBoxBold.TabIndex = 24
        Me.CheckBoxBold.Text = "粗体"
        Me.CheckBoxBold.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(105, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "字号"
        '
        'RadioButtonSocket
        '
        Me.RadioButtonSocket.AutoSize = True
        Me.RadioButtonSocket.Location = New System.Drawing.Point(551, 323)
        Me.RadioButtonSocket.Name = "RadioButtonSocket"
        Me.RadioButtonSocket.Size = New System.Drawing.Size(14, 13)
        Me.RadioButtonSocket.TabIndex = 24
        Me.RadioButtonSocket.TabStop = True
        Me.RadioButtonSocket.UseVisualStyleBackColor = True
        '
        'TextBoxPort
        '
        Me.TextBoxPort.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "port", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBoxPort.Location = New System.Drawing.Point(571, 347)
        Me.TextBoxPort.Name = "TextBoxPort"
        Me.TextBoxPort.Size = New System.Drawing.Size(57, 21)
        Me.TextBoxPort.TabIndex = 26
        Me.TextBoxPort.Text = My.MySettings.Default.port
        '
        'TextBoxIP
        '
        Me.TextBoxIP.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "ip", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBoxIP.Location = New System.Drawing.Point(571, 320)
        Me.TextBoxIP.Name = "TextBoxIP"
        Me.TextBoxIP.Size = New System.Drawing.Size(101, 21)
        Me.TextBoxIP.TabIndex = 25
        Me.TextBoxIP.Text = My.MySettings.Default.ip
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "PrnOneLineWords", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NumericUpDown1.Location = New System.Drawing.Point(551, 232)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(120, 21)
        Me.NumericUpDown1.TabIndex = 18
        Me.NumericUpDown1.Value = My.MySettings.Default.PrnOneLineWords
        '
        'TextBoxPortDR
        '
        Me.TextBoxPortDR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TextBoxPortDR.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "DirectPrint_Port", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBoxPortDR.Location = New System.Drawing.Point(261, 407)
        Me.TextBoxPortDR.Multiline = True
        Me.TextBoxPortDR.Name = "TextBoxPortDR"
        Me.TextBoxPortDR.Size = New System.Drawing.Size(344, 50)
        Me.TextBoxPortDR.TabIndex = 8
        Me.TextBoxPortDR.Text = My.MySettings.Default.DirectPrint_Port
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(683, 467)
        Me.Controls.Add(Me.TextBoxPort)
        Me.Controls.Add(Me.TextBoxIP)
        Me.Controls.Add(Me.RadioButtonSocket)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.RadioButton3)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.ButtonCash)
        Me.Controls.Add(Me.ButtonSpecFun)
        Me.Controls.Add(Me.ButtonBarcodes)
        Me.Controls.Add(Me.Button39code)
        Me.Controls.Add(Me.ButtonCfgUsb)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TextBoxNetPrn)
        Me.Controls.Add(Me.ButtonPrnNetPrint)
        Me.Controls.Add(Me.TextBoxPortDR)
        Me.Controls.Add(Me.Button25code)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ButtonDirectPrn)
        Me.Controls.Add(Me.TextBox1)
        Me.Name = "Form1"
        Me.Text = "打印机测试               请使用管理员权限运行"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NumericUpDownL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.NumericUpDownFontsize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonDirectPrn As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxBarcode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents gaod As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadioButton39 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton25 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton128 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxBarcodeMake As System.Windows.Forms.TextBox
    Friend WithEvents NumericUpDownH As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownL As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button25code As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxPortDR As System.Windows.Forms.TextBox
    Friend WithEvents ButtonPrnNetPrint As System.Windows.Forms.Button
    Friend WithEvents TextBoxNetPrn As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonCfgUsb As System.Windows.Forms.Button
    Friend WithEvents Button39code As System.Windows.Forms.Button
    Friend WithEvents ButtonBarcodes As System.Windows.Forms.Button
    Friend WithEvents ButtonSpecFun As System.Windows.Forms.Button
    Friend WithEvents ButtonCash As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents NumericUpDownFontsize As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBoxBold As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents RadioButtonSocket As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxPort As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxIP As System.Windows.Forms.TextBox

End Class
