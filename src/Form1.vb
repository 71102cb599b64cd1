' Builds ESC/POS command strings for a receipt printer from form controls and sends them out. Each
' print button concatenates ESC and GS sequences with text and barcodes, then routes the result by
' radio button. prntxt sends it over a TCP socket or writes it to a port handle opened with
' CreateFile. The file route writes C:\prnfile.txt in GB2312 and runs the Windows print command
' against the device in TextBoxNetPrn. makecodebar rebuilds a barcode preview with the check-digit
' helpers StringToIndustrial2of5Code and StringToCode128, while PosTitleStr and pulse return
' command fragments for callers to join.
Imports System.IO
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Net
Imports System.Net.Sockets

Public Class Form1

    Dim AppPath As String = Application.StartupPath
    ''' <summary>
    ''' Holds the last preview built by makecodebar; only makecodebar writes it, and it keeps its
    ''' old value when no symbology radio button is checked.
    ''' </summary>
    Dim barcodeNo As String = ""

    ''' <summary>
    ''' ANSI CreateFileA import; prntxt opens a printer port or device path with it and wraps the
    ''' returned handle in a FileStream.
    ''' </summary>
    Public Declare Function CreateFile Lib "kernel32" Alias "CreateFileA" (ByVal lpFileName As String, ByVal dwDesiredAccess As Integer, ByVal dwShareMode As Integer, ByVal lpSecurityAttributes As Integer, ByVal dwCreationDisposition As Integer, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As Integer) As IntPtr

    Private Sub ButtonBarcodes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBarcodes.Click

        'This code pritns a receipt.

        'Print text ---------------
        Dim text As String = ""
        ' Each block starts with ESC @ so that bold, alignment and size settings from the previous
        ' block cannot leak into the next one.
        text += ESC & "@" 'Reset to defaults
        text += ESC & "E" & Chr(1) 'Bold Text
        text += "FOO CORP Ltd."
        text += ESC & "E" & Chr(0) 'Bold Text
        text += ESC & "d" & Chr(1) 'Print feed lines
        text += "Receipt for whatever"
        text += ESC & "d" & Chr(4) 'Print feed lines

        'Print HRI ---------------
        text += ESC & "@" 'Reset to defaults
        text += ESC & "a" & Chr(1) 'Center
        text += "CODE39"
        text += ESC & "@" 'Reset to defaults

        'Print barcode ---------------
        text += GS & "k" & Chr(4) & TextBoxBarcode.Text & Chr(0)
        text += ESC & "d" & Chr(1) 'Print feed lines
        '-----------
        text += ESC & "@" 'Reset to defaults
        text += "ITF"
        text += ESC & "@" 'Reset to defaults

        text += GS & "k" & Chr(5) & TextBoxBarcode.Text & Chr(0)
        text += ESC & "d" & Chr(1) 'Print feed lines
        '-----------
        text += ESC & "@" 'Reset to defaults
        text += "CODE39"
        text += ESC & "@" 'Reset to defaults

        ' Same Code 39 symbol as above, but with the start/stop asterisks added explicitly, so
        ' both framings print side by side.
        text += GS & "k" & Chr(4) & "*" & TextBoxBarcode.Text & "*" & Chr(0)
        text += ESC & "d" & Chr(1) 'Print feed lines
        '--------------------------
        text += ESC & "@" 'Reset to defaults
        text += "CODE128"
        text += ESC & "@" 'Reset to defaults

        ' Length-prefixed GS k form with m = 73: the count byte includes the two "{B" characters
        ' that select code set B, so "12345" is sent with Chr(7).
        text += GS & "k" & Chr(73) & Chr(TextBoxBarcode.Text.Length + 2) & "{B" & TextBoxBarcode.Text 'code128
        text += ESC & "d" & Chr(1) 'Print feed lines

        'Cut receipt
        text += "FOO CORP Ltd."
        text += "Receipt for whatever"
        text += "Google 的免费翻译服务可提供简体中文和另外100 多种语言之间的互译功能，可让您即时翻译字词、短语和网页内容。"
        text += ESC & "d" & Chr(2) 'Print feed lines
        ' GS V in function A form ("A" = 65) takes a feed amount, here 3, before the cut.
        text += GS & "V" & "A" & Chr(3)

        'Send the print data to the printer
        If ((RadioButton1.Checked = True) Or (RadioButton2.Checked = True) Or (RadioButtonSocket.Checked = True)) Then

            prntxt(text)

        End If
        Try
            If ((RadioButton2.Checked = True) Or (RadioButton3.Checked = True)) Then
                ' False overwrites the file rather than appending, so each print spools only the
                ' current job.
                My.Computer.FileSystem.WriteAllText("C:\prnfile.txt", text, False, System.Text.Encoding.GetEncoding("GB2312"))
                Dim paras As String = "print /D:" & TextBoxNetPrn.Text & " C:\prnfile.txt"
                ' Shell returns without waiting for the print command, so the catch below only
                ' sees failures in writing the file or starting the process, not print errors.
                Shell(paras, AppWinStyle.Hide)
            End If
        Catch ex As Exception
            MsgBox("网络打印错误")

        End Try

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Builds the preview once at startup so TextBoxBarcodeMake matches the initial barcode
        ' text and selection.
        makecodebar()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button39code_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button39code.Click
        Dim text As String
        text = "Code39" & vbCrLf
        text &= "06902083887407" & vbCrLf
        ' Function B form of GS k with "E" (69); the byte after it, taken from NumericUpDownL, is
        ' read by the printer as the data length of the bytes that follow.
        text &= GS & "k" & "E" & Chr(CInt(NumericUpDownL.Value)) & "0B" & "*06902083887407*" & vbCrLf
        text &= vbCrLf & vbCrLf & vbCrLf & "- "

        prntxt(text)

    End Sub

    ''' <summary>
    ''' Returns one formatted line: reset, optional bold, alignment, optional size, the text, then
    ''' bold off and one feed line. Example: left = 1, bold = True, fontsize = 17 gives ESC @, ESC E
    ''' 1, ESC a 1, GS ! 17, the text, GS ! 0, ESC E 0, ESC d 1.
    ''' </summary>
    Public Function PosTitleStr(left As Integer, bold As Boolean, fontsize As Integer, ByVal str1 As String)
        Dim PstrTitle As String
        PstrTitle = ESC & "@"

        If bold = True Then PstrTitle &= ESC & "E" & Chr(1)

        ' Only 0, 1 and 2 add an alignment command; any other value leaves the printer default
        ' from the ESC @ reset.
        Select Case left
            Case 0 : PstrTitle &= ESC & "a" & Chr(0)
            Case 1 : PstrTitle &= ESC & "a" & Chr(1)
            Case 2 : PstrTitle &= ESC & "a" & Chr(2)
        End Select

        ' The size is switched back to GS ! 0 right after the text so only this string is
        ' enlarged; fontsize 0 skips both size commands.
        If fontsize <> 0 Then PstrTitle &= (GS & "!" & Chr(fontsize)) & str1 & (GS & "!" & Chr(0))
        If fontsize = 0 Then PstrTitle &= str1

        If bold = True Then PstrTitle &= ESC & "E" & Chr(0)

        PstrTitle &= ESC & "d" & Chr(1)


        Return PstrTitle
    End Function


    Private Sub Button25code_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25code.Click
        Dim text As String = ""

        ' Maps RadioButton4 to left (0), RadioButton5 to center (1), and anything else to right
        ' (2).
        Dim alignment As Integer = IIf(RadioButton4.Checked, 0, IIf(RadioButton5.Checked, 1, 2))

        text = PosTitleStr(alignment, CheckBoxBold.Checked, CInt(NumericUpDownFontsize.Value), "xxxxxxxxxxx")


        text += ESC & "@" 'Reset to defaults
        text += "" & ESC & "E" & Chr(1) & ESC & "a" & Chr(1) & "RENNONO  " & vbCrLf & "Calle Ejemplo , 12    Villaejemplo " & vbCrLf & "00000  ESPANA " & ESC & "E" & Chr(0) & ESC & "d" & Chr(1)


        ' GS h sets the barcode height from NumericUpDownH before the NUL-terminated ITF barcode
        ' (m = 5).
        text += GS & "h" & Chr(CInt(NumericUpDownH.Value)) & "" & GS & "k" & Chr(5) & "" & "06902083887407" & "" & Chr(0) & ""
        text += ESC & "d" & Chr(1) 'Print feed lines


        text += ESC & "@" 'Reset to defaults

        text += ESC & "a" & Chr(1) 'Center

        ' GS ! 16 enlarges only this total line, and GS ! 0 restores normal size before the line
        ' break.
        text += GS & "!" & Chr(16) & "Total 3.95 Euros" & GS & "!" & Chr(0) & vbCrLf 'FontSize
        text += ESC & "d" & Chr(1) 'Print feed lines
        '--------------------------

        text += ESC & "@" 'Reset to defaults
        text += ESC & "a" & Chr(1) 'Center
        text += "TEST BARCODE_ITF : " & TextBoxBarcode.Text 'Text
        text += ESC & "d" & Chr(1) 'Print feed lines
        text += GS & "k" & Chr(5) & TextBoxBarcode.Text & Chr(0)
        text += ESC & "d" & Chr(1) 'Print feed lines

        'Cut receipt
        text += GS & "V" & "A" & Chr(3)

        'Send the print data to the printer
        If ((RadioButton1.Checked = True) Or (RadioButton2.Checked = True) Or (RadioButtonSocket.Checked = True)) Then

            prntxt(text)

        End If
        Try
            If ((RadioButton2.Checked = True) Or (RadioButton3.Checked = True)) Then
                My.Computer.FileSystem.WriteAllText("C:\prnfile.txt", text, False, System.Text.Encoding.GetEncoding("GB2312"))
                Dim paras As String = "print /D:" & TextBoxNetPrn.Text & " C:\prnfile.txt"
                Shell(paras, AppWinStyle.Hide)
            End If
        Catch ex As Exception
            MsgBox("网络打印错误")

        End Try

    End Sub

    Private Sub ButtonDirectPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDirectPrn.Click
        Dim text As String
        Dim out As String
        ' Refreshes the preview first; the ticket itself is built by ESC_POS.PrintTicketTest from
        ' the header, the barcode text and TextBox1.
        makecodebar()
        text = "xxx" & vbCrLf
        text &= "NO.COD." & TextBoxBarcode.Text & vbCrLf
        text &= Me.TextBox1.Text

        out = ESC_POS.PrintTicketTest(text, Now, Now, True, 0)
        prntxt(out)


    End Sub

    ''' <summary>
    ''' Sends raw data to the printer. With RadioButtonSocket checked it connects to
    ''' TextBoxIP:TextBoxPort, sends GB2312 bytes and returns. Otherwise it opens the port named in
    ''' My.Settings.DirectPrint_Port.
    ''' </summary>
    Private Sub prntxt(ByVal pentxt As String)
        Dim vLPT1 As IntPtr

        ' The window title shows progress: this text first, then the resolved port path.
        Me.Text = "开始打印"

        Dim prestr As String = My.Settings.DirectPrint_Port

        Try
            If RadioButtonSocket.Checked = True Then
                ' A new socket per call, closed on success and on failure, so no connection is
                ' kept between prints.
                Dim sct As Net.Sockets.Socket = New Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, _
                         Net.Sockets.SocketType.Stream, _
                         Net.Sockets.ProtocolType.Tcp)
                Try
                    Dim IP As IPAddress = IPAddress.Parse(TextBoxIP.Text)
                    Dim iPEnd = New Net.IPEndPoint(IP, CInt(TextBoxPort.Text))
                    sct.Connect(iPEnd)
                    sct.Send(System.Text.Encoding.GetEncoding("GB2312").GetBytes(pentxt))
                    sct.Close()
                    ' The result of the socket send is reported in TextBox1, not in a message box.
                    TextBox1.Text = "Send!"
                Catch ex As Exception
                    sct.Close()
                    TextBox1.Text = ex.Message
                End Try
                ' Exit Sub keeps the socket route from also falling through to the port route
                ' below.
                Exit Sub
            End If

            ' Settings values containing USB\VID are passed through readPrnGUIDKey, and its result
            ' is used as the path to open.
            If prestr.ToUpper.IndexOf("USB\VID") <> -1 Then
                prestr = readPrnGUIDKey(prestr)
            End If

            Me.Text = prestr
            ' &HC0000000 asks for read and write access, share mode 0 gives exclusive access, and
            ' 3 opens only an existing device.
            vLPT1 = CreateFile(prestr, &HC0000000, 0, 0, 3, &H0, 0)
        Catch
            ' Any exception while resolving or opening the configured port falls back to LPT1.
            vLPT1 = CreateFile("LPT1", &HC0000000, 0, 0, 3, &H0, 0)
        End Try


        Try
            ' CreateFile returns -1 (INVALID_HANDLE_VALUE) when the port cannot be opened.
            If vLPT1.ToInt32 = -1 Then
                MsgBox("没有连接打印机或者打印机端口不是LPT1")
                Exit Sub
            End If
            Dim fs As New IO.FileStream(vLPT1, IO.FileAccess.ReadWrite)
            ' This route encodes with the system default ANSI code page, while the socket and file
            ' routes use GB2312.
            Dim sw As New IO.StreamWriter(fs, System.Text.Encoding.Default)
            sw.Write(pentxt)

            ' Closing the writer flushes the buffered text to the device before the stream and
            ' handle are closed.
            sw.Close()

            fs.Close()
        Catch ex As Exception
            MsgBox("没有连接打印机！")
        End Try
    End Sub

    Private Sub RadioButton25_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton25.CheckedChanged
        makecodebar()
    End Sub


    ''' <summary>
    ''' Builds a preview string: a label, GS h height from NumericUpDownH, and GS k with "F" (ITF),
    ''' "H" (CODE128) or "E" (Code 39). The data comes from the check-digit helpers, or is wrapped
    ''' in asterisks for Code 39. Empty barcode text clears the preview.
    ''' </summary>
    Private Sub makecodebar()
        If TextBoxBarcode.TextLength > 0 Then
            Dim line As String = vbCrLf '仅起分隔作用
            If RadioButton25.Checked = True Then
                barcodeNo = line & "Interleaved 2 of 5" & line & GS & "h" & Chr(CInt(NumericUpDownH.Value)) & GS & "k" & "F" & Chr(CInt(NumericUpDownL.Value)) & "0B" & StringToIndustrial2of5Code(TextBoxBarcode.Text)
            ElseIf RadioButton128.Checked = True Then
                barcodeNo = line & "CODE128" & line & GS & "h" & Chr(CInt(NumericUpDownH.Value)) & GS & "k" & "H" & Chr(CInt(NumericUpDownL.Value)) & "0B" & StringToCode128(TextBoxBarcode.Text)
            ElseIf RadioButton39.Checked = True Then
                barcodeNo = line & "Code 39" & line & GS & "h" & Chr(CInt(NumericUpDownH.Value)) & GS & "k" & "E" & Chr(CInt(NumericUpDownL.Value)) & "0B" & "*" & TextBoxBarcode.Text & "*"
            End If
            Me.TextBoxBarcodeMake.Text = barcodeNo
        Else
            barcodeNo = ""
            Me.TextBoxBarcodeMake.Text = barcodeNo
        End If
    End Sub

    ''' <summary>
    ''' 将字符串转成25条码
    ''' </summary>
    ''' <param name="input">需要转换的字符串</param>
    ''' <returns>25条码</returns>
    Public Function StringToIndustrial2of5Code(ByVal input As String) As String
        Try
            Dim singleData1 As Integer = 0    '奇数位顺序和
            Dim singleData2 As Integer = 0    '偶数位顺序和
            Dim checkDigit As Integer = 0
            Dim digitData As Integer = 0
            Dim oData As Integer = 0
            Dim i As Short   '奇数位计数
            Dim j As Short    '偶数位计数
            ' Check digit from alternate position sums, with the odd positions weighted by 3 when
            ' the length is odd. Example "123": (1+3)*3 + 2 = 14, last digit 4, 10-4 = 6, result
            ' "1236".
            If (Len(input) And 1) = 1 Then    '如果字符串input的长度为奇数，则从左至右取，每2个字符位取1位转换成数字，奇数位取数总和*3+偶数位取数总和，8为13位，7为12位，O为11位、1为10位、2为9位、3为8位、4为7位、5为6位，6为5位、7为4位、8为3位、9为2位，得出的数个位加上校验码即为13位、12位、11位、10位、9位、8位、7位、6位、5位、4位、3位，2位，所得出的数大于校验码，则与二者的差作为校验码，否则与20的差作为校验码，然后把校验位加在最后一位
                For i = 1 To input.Length Step 2
                    ' CInt on a non-digit character throws, so any non-numeric input ends in the
                    ' catch and an empty result.
                    oData = CInt(input.Substring(i - 1, 1))
                    singleData1 = singleData1 + oData     '奇位数相加
                Next
                singleData1 = singleData1 * 3    '乘以3

                For j = 2 To input.Length Step 2
                    oData = CInt(input.Substring(j - 1, 1))
                    singleData2 = singleData2 + oData         '偶位数相加
                Next

                digitData = singleData1 + singleData2    '求未位
                digitData = CInt(digitData.ToString.Substring(Len(digitData.ToString) - 1, 1))
                checkDigit = 10 - digitData    '求得校验码

                ' Keeping only the last digit turns a check value of 10 (sum ending in 0) into 0.
                checkDigit = CInt(checkDigit.ToString.Substring(Len(checkDigit.ToString) - 1, 1))
                input = input & checkDigit '把校验位加在最后一位
            Else  '如果字符串input的长度为偶数，则从左至右取，每2个字符位取1位转换成数字，奇数位取数总和，偶数位取数总和*3，8为13位，7为12位，O为11位、1为10位、2为9位、3为8位、4为7位、5为6位，6为5位、7为4位、8为3位、9为2位，得出的数个位加上校验码即为13位、12位、11位、10位、9位、8位、7位、6位、5位、4位、3位，2位，所得出的数大于校验码，则与二者的差作为校验码，否则与20的差作为校验码，然后把校验位加在最后一位
                For i = 1 To input.Length Step 2
                    oData = CInt(input.Substring(i - 1, 1))
                    singleData1 = singleData1 + oData     '奇位数相加
                Next
                singleData1 = singleData1

                For j = 2 To input.Length Step 2
                    oData = CInt(input.Substring(j - 1, 1))
                    singleData2 = singleData2 + oData    '偶位数相加
                Next
                singleData2 = singleData2 * 3    '乘以3
                digitData = singleData1 + singleData2    '求未位
                digitData = CInt(digitData.ToString.Substring(Len(digitData.ToString) - 1, 1))
                checkDigit = 10 - digitData    '求得校验码

                checkDigit = CInt(checkDigit.ToString.Substring(Len(checkDigit.ToString) - 1, 1))
                ' The leading "0" plus the check digit gives an even digit count, which
                ' Interleaved 2 of 5 encodes in pairs.
                input = "0" & input & checkDigit '把校验位加在最后一位
            End If
            Return input
        Catch ex As Exception
            MsgBox(ex.Message, , ex.StackTrace)
            Return String.Empty
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Code 128 set B checksum: starts at 104 and adds each character value (ASCII - 32) times its
    ''' position, then takes mod 103. Example "AB": 104 + 33*1 + 34*2 = 205, 205 mod 103 = 102, so
    ''' the check character is "Ê".
    ''' </summary>
    Public Function StringToCode128(ByVal input As String) As String
        Dim checkChar As Char
        Try
            Dim checksum As Long = 104
            Dim checkValue As Long
            Dim charValue As Integer
            Dim i As Short
            For i = 1 To input.Length
                charValue = Asc(input.Substring(i - 1, 1))
                If charValue >= 32 Then
                    checksum = checksum + (charValue - 32) * i
                Else
                    ' Control characters below ASCII 32 get +64.
                    checksum = checksum + (charValue + 64) * i
                End If
            Next
            checkValue = checksum Mod 103
            ' Values 95 to 102 map to the fixed characters below; lower values are ASCII value +
            ' 32.
            If checkValue >= 95 Then
                Select Case checkValue
                    Case 95 : checkChar = "Ã"
                    Case 96 : checkChar = "Ä"
                    Case 97 : checkChar = "Å"
                    Case 98 : checkChar = "Æ"
                    Case 99 : checkChar = "Ç"
                    Case 100 : checkChar = "È"
                    Case 101 : checkChar = "É"
                    Case 102 : checkChar = "Ê"
                End Select
            Else
                checkValue = checkValue + 32
                checkChar = Chr(checkValue)
            End If
            ' The data is framed by the fixed start and stop characters with the check character
            ' before the stop.
            Return "Ì" & input & checkChar & "Î"
        Catch ex As Exception
            MsgBox(ex.Message, , ex.StackTrace)
            Return String.Empty
        Finally

        End Try
    End Function


    Private Sub RadioButton128_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton128.CheckedChanged
        makecodebar()
    End Sub

    Private Sub NumericUpDownH_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownH.ValueChanged

    End Sub

    Private Sub RadioButton39_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton39.CheckedChanged
        makecodebar()
    End Sub


    Private Sub ButtonPrnNetPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrnNetPrint.Click

        Dim text As String
        Dim out As String
        Dim tmp As String
        makecodebar()
        text = "xxx" & vbCrLf
        text &= "NO.COD." & TextBoxBarcode.Text

        out = ESC_POS.PrintTicketTest(text, Now, Now, True, 0)
        Try
            My.Computer.FileSystem.WriteAllText("C:\prnfile.txt", out, False, System.Text.Encoding.GetEncoding("GB2312"))

            tmp = "print /D:" & TextBoxNetPrn.Text & " C:\prnfile.txt"
            Shell(tmp, AppWinStyle.Hide)
        Catch ex As Exception
            MsgBox("网络打印错误")
        End Try


    End Sub

    Private Sub ButtonCfgUsb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCfgUsb.Click
        Form2.Show()
    End Sub

    ''' <summary>
    ''' Test page that switches character code tables (ESC t), print modes (ESC !), size, underline
    ''' (ESC - 2) and reversal, printing the same mixed-script line, then cuts.
    ''' </summary>
    Private Sub ButtonSpecFun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSpecFun.Click
        Dim text As String = ""
        text = ESC & "@"
        text += ESC & "t" & Chr(6)
        text += ESC & "E" & Chr(1)
        text += "RENNONO 中文 ¿ años o añios?ฝัน"
        text += ESC & "E" & Chr(0)
        text += ESC & "d" & Chr(1)
        text += ESC & "a" & Chr(1)
        text += ESC & "t" & Chr(0)
        text += ESC & "!" & Chr(16)
        text += GS & "!" & Chr(1)
        text += ESC & "-" & Chr(2)
        text += "DENSE 中文 ¿ años o añios?ฝัน"
        text += ESC & "d" & Chr(1)
        text += GS & "B"
        text += ESC & "!" & Chr(8)
        text += ESC & "t" & Chr(7)
        text += "RENNONO 中文 ¿ años o añios?ฝัน"
        text += ESC & "d" & Chr(1)
        text += ESC & "B" & Chr(1) & Chr(1)


        text += GS & "V" & "A" & Chr(3)
        If ((RadioButton1.Checked = True) Or (RadioButton2.Checked = True) Or (RadioButtonSocket.Checked = True)) Then


            prntxt(text)

        End If
        Try
            If ((RadioButton2.Checked = True) Or (RadioButton3.Checked = True)) Then
                My.Computer.FileSystem.WriteAllText("C:\prnfile.txt", text, False, System.Text.Encoding.GetEncoding("GB2312"))
                Dim paras As String = "print /D:" & TextBoxNetPrn.Text & " C:\prnfile.txt"
                Shell(paras, AppWinStyle.Hide)
            End If
        Catch ex As Exception
            MsgBox("网络打印错误")

        End Try


    End Sub
    ''' <summary>
    ''' Builds the ESC p cash-drawer pulse: pin + 48 sends the ASCII digit '0' or '1', and the times
    ''' are halved because the unit is 2 ms. Defaults give Chr(60) on and Chr(120) off.
    ''' </summary>
    Private Function pulse(Optional pin As Integer = 0, Optional on_ms As Integer = 120, Optional off_ms As Integer = 240)

        Return ESC & "p" & Chr(pin + 48) & Chr(on_ms / 2) & Chr(off_ms / 2)


    End Function
    Private Sub ButtonCash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCash.Click
        Dim text As String = ""
        text = pulse()

        'Send the print data to the printer
        If ((RadioButton1.Checked = True) Or (RadioButton2.Checked = True) Or (RadioButtonSocket.Checked = True)) Then


            prntxt(text)

        End If
        Try
            If ((RadioButton2.Checked = True) Or (RadioButton3.Checked = True)) Then
                My.Computer.FileSystem.WriteAllText("C:\prnfile.txt", text, False, System.Text.Encoding.GetEncoding("GB2312"))
                Dim paras As String = "print /D:" & TextBoxNetPrn.Text & " C:\prnfile.txt"
                Shell(paras, AppWinStyle.Hide)
            End If
        Catch ex As Exception
            MsgBox("网络打印错误")

        End Try
    End Sub
    ''' <summary>
    ''' Writes the ESC_POS.PrintTicketTest ticket to the shared file and spools it with print /D; it
    ''' has no Try, so a write or Shell failure raises to the caller.
    ''' </summary>
    Private Sub ButtonCashNetPrintclick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim text As String
        Dim out As String
        Dim tmp As String
        text = "xxx" & vbCrLf
        text &= "NO.COD." & TextBoxBarcode.Text

        out = ESC_POS.PrintTicketTest(text, Now, Now, True, 0)
        My.Computer.FileSystem.WriteAllText("C:\prnfile.txt", out, False, System.Text.Encoding.GetEncoding("GB2312"))

        tmp = "print /D:" & TextBoxNetPrn.Text & " C:\prnfile.txt"
        Shell(tmp, AppWinStyle.Hide)


    End Sub

    Private Sub GroupBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox3.Enter

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Fills in a 20-digit sample; the even length makes the ITF helper prepend "0" and add a
        ' check digit, giving 22 digits.
        TextBoxBarcode.Text = "00101259141016100036"

    End Sub
End Class
