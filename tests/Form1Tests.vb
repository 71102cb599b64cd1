<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' xUnit builds a new instance, and so a new Form1 and listener, for each test; the assembly
''' attribute runs tests one at a time because they share My.Settings, the PRINTER_PORT variable and
''' C:\prnfile.txt.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly form As New Form1
    ''' <summary>
    ''' Port 0 lets the OS pick a free loopback port; the constructor copies that port into the form
    ''' so socket prints in a test reach this listener.
    ''' </summary>
    Private ReadOnly listener As New TcpListener(IPAddress.Loopback, 0)

    Public Sub New()
        form.Show()
        listener.Start()
        form.TextBoxIP.Text = "127.0.0.1"
        form.TextBoxPort.Text = CStr(CType(listener.LocalEndpoint, IPEndPoint).Port)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Stop()
        form.Close()
    End Sub

    ' What the test's printer received from one connection, decoded as the sender encoded it.
    Private Function Received(encoding As Text.Encoding) As String
        ' Waits up to 10 seconds for the form to connect; CopyTo then reads until the sender
        ' closes its side, so a sender that kept the connection open would block here.
        Dim accept = listener.AcceptTcpClientAsync()
        Assert.True(accept.Wait(10000), "nothing was sent to the printer")
        Using client = accept.Result, data As New IO.MemoryStream
            client.GetStream().CopyTo(data)
            Return encoding.GetString(data.ToArray())
        End Using
    End Function

    Private Function PrintBySocket(button As Button) As String
        form.RadioButtonSocket.Checked = True
        button.PerformClick()
        ' TextBox1 holds both the text to print and the status line, so "Send!" confirms the form
        ' finished sending before the bytes are read.
        Assert.Equal("Send!", form.TextBox1.Text)
        ' Decoded as GB2312 so Chinese text such as 中文 compares equal to what the form encoded.
        Return Received(Text.Encoding.GetEncoding("GB2312"))
    End Function

    <Fact>
    Public Sub Load_FillsBarcodePreview()
        ' On load the digits 123456789 gain the ITF check digit 5: weights 3 and 1 from the right
        ' sum to 95, and 10 minus 5 is 5, giving an even ten digits.
        Assert.Equal(vbCrLf & "Interleaved 2 of 5" & vbCrLf & GS & "h" & Chr(60) & GS & "kF" & Chr(1) & "0B1234567895", form.TextBoxBarcodeMake.Text)
    End Sub

    <Fact>
    Public Sub PrintTicketTest_AlignsBoldsRulesAndCuts()
        ' PrnOneLineWords follows NumericUpDown1, so the rule in the tail is exactly ten dashes.
        form.NumericUpDown1.Value = 10
        Dim time1 As New Date(2026, 1, 2, 3, 4, 5), time2 As New Date(2026, 12, 31, 23, 59, 58)
        Dim tail = vbCrLf & "----------" & vbCrLf & "2026-01-02 03:04:05" & vbCrLf & "2026-12-31 23:59:58" & vbCrLf & ESC & "d" & Chr(4) & GS & "VA" & Chr(3)
        ' Bold wraps only the caller's text; the rule, times, feed and cut are the same in both
        ' cases, and the alignment byte is passed through unchanged.
        Assert.Equal(ESC & "@" & ESC & "a" & Chr(1) & ESC & "E" & Chr(1) & "ab" & ESC & "E" & Chr(0) & tail, PrintTicketTest("ab", time1, time2, True, 1))
        Assert.Equal(ESC & "@" & ESC & "a" & Chr(2) & "ab" & tail, PrintTicketTest("ab", time1, time2, False, 2))
    End Sub

    <Fact>
    Public Sub Settings_BoundToWindow_AreSavedOnExit()
        form.NumericUpDown1.Value = 40
        ' OnShutdown is protected, so reflection runs the application's exit path; Reload then
        ' rereads the stored settings, so the asserts prove the values were saved, not just held
        ' in memory.
        GetType(ApplicationServices.WindowsFormsApplicationBase).GetMethod("OnShutdown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ESC_POS.My.MyProject.Application, Nothing)
        ESC_POS.My.Settings.Reload()
        Assert.Equal(40, ESC_POS.My.Settings.PrnOneLineWords)
        Assert.Equal("127.0.0.1", ESC_POS.My.Settings.ip)
    End Sub

    <Fact>
    Public Sub ButtonDirectPrn_PrintsTicketWithBarcodeNumberAndText()
        form.TextBox1.Text = "hello 中文"
        Dim sent = PrintBySocket(form.ButtonDirectPrn)
        ' Only the head and the cut are fixed; the typed text sits inside the bold run after the
        ' ticket header.
        Assert.StartsWith(ESC & "@" & ESC & "a" & Chr(0) & ESC & "E" & Chr(1) & "xxx" & vbCrLf & "NO.COD.123456789" & vbCrLf & "hello 中文" & ESC & "E" & Chr(0), sent)
        Assert.EndsWith(GS & "VA" & Chr(3), sent)
    End Sub

    <Fact>
    Public Sub Button39code_PrintsCode39Barcode()
        ' Matched exactly, so an extra init or cut sequence from this button would fail the test.
        Assert.Equal("Code39" & vbCrLf & "06902083887407" & vbCrLf & GS & "kE" & Chr(1) & "0B*06902083887407*" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "- ", PrintBySocket(form.Button39code))
    End Sub

    <Fact>
    Public Sub Button25code_PrintsTitleAsSetAndItfReceipt()
        form.RadioButton5.Checked = True
        form.CheckBoxBold.Checked = True
        form.NumericUpDownFontsize.Value = 17
        Dim sent = PrintBySocket(form.Button25code)
        ' The font size value is sent unchanged as the GS ! byte, here 17, and is reset to 0
        ' before bold is turned off.
        Assert.StartsWith(ESC & "@" & ESC & "E" & Chr(1) & ESC & "a" & Chr(1) & GS & "!" & Chr(17) & "xxxxxxxxxxx" & GS & "!" & Chr(0) & ESC & "E" & Chr(0) & ESC & "d" & Chr(1), sent)
        Assert.Contains(GS & "h" & Chr(60) & GS & "k" & Chr(5) & "06902083887407" & Chr(0), sent)
        Assert.EndsWith("TEST BARCODE_ITF : 123456789" & ESC & "d" & Chr(1) & GS & "k" & Chr(5) & "123456789" & Chr(0) & ESC & "d" & Chr(1) & GS & "VA" & Chr(3), sent)
    End Sub

    <Fact>
    Public Sub ButtonBarcodes_PrintsCode39ItfAndCode128()
        Dim sent = PrintBySocket(form.ButtonBarcodes)
        Assert.Contains(GS & "k" & Chr(4) & "123456789" & Chr(0), sent)
        Assert.Contains(GS & "k" & Chr(5) & "123456789" & Chr(0), sent)
        Assert.Contains(GS & "k" & Chr(4) & "*123456789*" & Chr(0), sent)
        ' The length byte 11 counts the two-character {B prefix plus the nine digits.
        Assert.Contains(GS & "k" & Chr(73) & Chr(11) & "{B123456789", sent)
        Assert.EndsWith(ESC & "d" & Chr(2) & GS & "VA" & Chr(3), sent)
    End Sub

    <Fact>
    Public Sub ButtonSpecFun_PrintsCodePagesFontsUnderlineReverse()
        Dim sent = PrintBySocket(form.ButtonSpecFun)
        Assert.StartsWith(ESC & "@" & ESC & "t" & Chr(6) & ESC & "E" & Chr(1) & "RENNONO ", sent)
        ' ESC t switches the code page; it must be back at 0 before the DENSE sample.
        Assert.Contains(ESC & "t" & Chr(0) & ESC & "!" & Chr(16) & GS & "!" & Chr(1) & ESC & "-" & Chr(2) & "DENSE ", sent)
        Assert.Contains(GS & "B" & ESC & "!" & Chr(8) & ESC & "t" & Chr(7), sent)
        Assert.EndsWith(ESC & "B" & Chr(1) & Chr(1) & GS & "VA" & Chr(3), sent)
    End Sub

    <Fact>
    Public Sub ButtonCash_PulsesDrawer()
        ' The whole output is the drawer pulse, with no reset or cut around it.
        Assert.Equal(ESC & "p0" & Chr(60) & Chr(120), PrintBySocket(form.ButtonCash))
    End Sub

    <Fact>
    Public Sub SharedPrinterRoute_PrintsFileInGB2312ThroughPrintCommand()
        ' Points the shared-printer route at the listener, because that route prints through a
        ' command rather than the form's own socket.
        Environment.SetEnvironmentVariable("PRINTER_PORT", form.TextBoxPort.Text)
        Dim gb2312 = Text.Encoding.GetEncoding("GB2312")
        form.RadioButton3.Checked = True
        form.ButtonPrnNetPrint.PerformClick()
        Dim ticket = Received(gb2312)
        Assert.StartsWith(ESC & "@" & ESC & "a" & Chr(0) & ESC & "E" & Chr(1) & "xxx" & vbCrLf & "NO.COD.123456789" & ESC & "E" & Chr(0), ticket)
        ' The received ticket must equal the file read as GB2312, which ties the printed bytes to
        ' the file the route writes.
        Assert.Equal(ticket, IO.File.ReadAllText("C:\prnfile.txt", gb2312))
        ' The special-functions button takes the same route while it stays selected, and its
        ' Chinese sample must survive the encoding.
        form.ButtonSpecFun.PerformClick()
        Assert.Contains("RENNONO 中文 ", Received(gb2312))

        ' A file that cannot be written ends in a message, not in a crash.
        IO.File.Delete("C:\prnfile.txt")
        ' A directory with the file's name makes the write fail; Finally removes it so later runs
        ' can write the file again.
        IO.Directory.CreateDirectory("C:\prnfile.txt")
        Try
            Assert.True(Form2Tests.MessageShownBy(AddressOf form.ButtonPrnNetPrint.PerformClick))
        Finally
            IO.Directory.Delete("C:\prnfile.txt")
        End Try
    End Sub

    <Fact>
    Public Sub SocketRoute_ShowsErrorWhenNothingListens()
        ' With the listener stopped the port refuses connections; the expected text comes from a
        ' real failed connect, so the assert does not depend on the system language.
        listener.Stop()
        Dim expected As String = Nothing
        Try
            Call New TcpClient().Connect("127.0.0.1", CInt(form.TextBoxPort.Text))
        Catch ex As SocketException
            expected = ex.Message
        End Try
        form.RadioButtonSocket.Checked = True
        form.ButtonCash.PerformClick()
        Assert.Equal(expected, form.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub BarcodePreview_AddsCheckCharacters_AndLinkSetsParkingTicket()
        Dim head = GS & "h" & Chr(60) & GS & "k"
        form.TextBoxBarcode.Text = "12345678"
        form.RadioButton39.Checked = True
        Assert.Equal(vbCrLf & "Code 39" & vbCrLf & head & "E" & Chr(1) & "0B*12345678*", form.TextBoxBarcodeMake.Text)
        form.RadioButton25.Checked = True
        ' ITF needs an even digit count: 12345678 gets a leading 0, and weights 3 and 1 from the
        ' right over 012345678 sum to 76, giving check digit 4.
        Assert.EndsWith(head & "F" & Chr(1) & "0B0123456784", form.TextBoxBarcodeMake.Text)
        form.RadioButton128.Checked = True
        ' Code 128 check: start value 104 plus each character's value (code minus 32) times its
        ' position gives 884 for 12345678, and 884 mod 103 is 60, written as character 92, '\'.
        Assert.Equal(vbCrLf & "CODE128" & vbCrLf & head & "H" & Chr(1) & "0BÌ12345678\Î", form.TextBoxBarcodeMake.Text)
        form.TextBoxBarcode.Text = "~"
        ' Passing through Code 39 makes RadioButton128 really change, since setting Checked to its
        ' current value raises no event; for '~' the sum 104 + 94 = 198 leaves 95, written as 'Ã'.
        form.RadioButton39.Checked = True
        form.RadioButton128.Checked = True
        Assert.EndsWith("0BÌ~ÃÎ", form.TextBoxBarcodeMake.Text)

        ' OnLinkClicked is protected, so reflection raises a click on the first link, which must
        ' load the fixed parking-ticket number.
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.LinkLabel1, {New LinkLabelLinkClickedEventArgs(form.LinkLabel1.Links(0))})
        Assert.Equal("00101259141016100036", form.TextBoxBarcode.Text)
    End Sub
End Class
