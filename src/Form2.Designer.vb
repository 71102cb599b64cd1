<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ButtonSavePrnCfg = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonSavePrnCfg2 = New System.Windows.Forms.Button()
        Me.ComboBoxDirectPrint = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 12
        Me.ListBox1.Location = New System.Drawing.Point(2, 12)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(842, 232)
        Me.ListBox1.TabIndex = 0
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 12
        Me.ListBox2.Location = New System.Drawing.Point(2, 253)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(459, 196)
        Me.ListBox2.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(760, 253)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "打印"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ButtonSavePrnCfg
        '
        Me.ButtonSavePrnCfg.Enabled = False
        Me.ButtonSavePrnCfg.Location = New System.Drawing.Point(760, 282)
        Me.ButtonSavePrnCfg.Name = "ButtonSavePrnCfg"
        Me.ButtonSavePrnCfg.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSavePrnCfg.TabIndex = 3
        Me.ButtonSavePrnCfg.Text = "保存设置"
        Me.ButtonSavePrnCfg.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'ButtonSavePrnCfg2
        '
        Me.ButtonSavePrnCfg2.Enabled = False
        Me.ButtonSavePrnCfg2.Location = New System.Drawing.Point(760, 311)
        Me.ButtonSavePrnCfg2.Name = "ButtonSavePrnCfg2"
        Me.ButtonSavePrnCfg2.Size = New System.Drawing.Size(75, 35)
        Me.ButtonSavePrnCfg2.TabIndex = 4
        Me.ButtonSavePrnCfg2.Text = "保存为设备名"
        Me.ButtonSavePrnCfg2.UseVisualStyleBackColor = True
        '
        'ComboBoxDirectPrint
        '
        Me.ComboBoxDirectPrint.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.ComboBoxDirectPrint.FormattingEnabled = True
        Me.ComboBoxDirectPrint.Location = New System.Drawing.Point(479, 256)
        Me.ComboBoxDirectPrint.Name = "ComboBoxDirectPrint"
        Me.ComboBoxDirectPrint.Size = New System.Drawing.Size(264, 198)
        Me.ComboBoxDirectPrint.TabIndex = 5
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(760, 352)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 35)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "保存剪贴板"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(847, 461)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.ComboBoxDirectPrint)
        Me.Controls.Add(Me.ButtonSavePrnCfg2)
        Me.Controls.Add(Me.ButtonSavePrnCfg)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.ListBox1)
        Me.Name = "Form2"
        Me.Text = "获取USB打印机列表"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ButtonSavePrnCfg As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ButtonSavePrnCfg2 As System.Windows.Forms.Button
    Friend WithEvents ComboBoxDirectPrint As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
