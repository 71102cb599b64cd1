''' <summary>
''' Tests the USB printer form and readPrnGUIDKey against a printer whose registry entries must
''' already exist: Entry is the instance name and PrinterPath the device path the class key links it
''' to. Each test gets a new, shown Form2 that Dispose closes. The list test expects ListBox1 to
''' hold the entry, then a class-key line, a subkey line and a link line for each of two class
''' GUIDs, then the numbered path: eight lines. MessageShownBy, which Form1Tests also uses, starts a
''' 300 ms timer before the action; the timer ticks inside the message box's modal loop and closes
''' the box so the action returns.
''' </summary>
Public Class Form2Tests
    Implements IDisposable

    Private Const Entry = "usb\vid_0416&pid_5011\6&1a0ee8a4&0&1"
    Private Const PrinterPath = "\\?\usb#vid_0416&pid_5011#6&1a0ee8a4&0&1#{28d78fad-5a12-11d1-ae5b-0000f803a951}"
    Private ReadOnly form As New Form2

    Public Sub New()
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Close()
    End Sub

    <Fact>
    Public Sub UsbButton_OpensListOfRegisteredPrinters()
        Using main As New Form1
            main.Show()
            main.ButtonCfgUsb.PerformClick()
            Dim shown = Application.OpenForms.OfType(Of Form2).Last()
            Dim lines = shown.ListBox1.Items.Cast(Of String).ToList()
            Assert.Equal(Entry, lines.First())
            Assert.Equal("  [2]|---" & PrinterPath, lines.Last())
            For Each guid In {"{28d78fad-5a12-11d1-ae5b-0000f803a951}", "{a5dcbf10-6530-11d2-901f-00c04fb951ed}"}
                Assert.Contains("  |---HKEY_LOCAL_MACHINE\system\currentcontrolset\control\deviceclasses\" & guid, lines)
                Assert.Contains("      |---##?#usb#vid_0416&pid_5011#6&1a0ee8a4&0&1#" & guid, lines)
                Assert.Contains("            |---\\?\usb#vid_0416&pid_5011#6&1a0ee8a4&0&1#" & guid, lines)
            Next
            Assert.Equal(8, lines.Count)
            Assert.Equal({Entry}, shown.ListBox2.Items.Cast(Of String))
            shown.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ReadPrnGUIDKey_FindsDevicePathIgnoringCase()
        Assert.Equal(PrinterPath, readPrnGUIDKey(Entry.ToUpper()))
        Assert.Equal("", readPrnGUIDKey("USB\VID_0000&PID_0000\1"))
        Assert.Equal("", readPrnGUIDKey(""))
    End Sub

    <Fact>
    Public Sub Timer1_ListsAllPortsWithoutBlank()
        Dim until = Now.AddSeconds(5)
        While form.ComboBoxDirectPrint.Items.Count = 0 AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
        Dim expected = {"LPT1", "LPT2", "USB", "Pi", "\\网络打印机", Entry}.Concat(IO.Ports.SerialPort.GetPortNames())
        Assert.Equal(expected, form.ComboBoxDirectPrint.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub ListBox2Selection_ShowsDevicePath_AndSaveButtonsStorePort()
        form.ListBox2.SelectedIndex = 0
        Assert.Equal(PrinterPath, form.Text)
        form.ButtonSavePrnCfg.Enabled = True
        form.ButtonSavePrnCfg2.Enabled = True
        form.ButtonSavePrnCfg.PerformClick()
        Assert.Equal(Entry, ESC_POS.My.Settings.DirectPrint_Port)
        form.ButtonSavePrnCfg2.PerformClick()
        Assert.Equal(PrinterPath, ESC_POS.My.Settings.DirectPrint_Port)
    End Sub

    <Fact>
    Public Sub ListBox1DoubleClick_CopiesLineWithoutPrefix_AndButton2StoresIt()
        form.ListBox1.SelectedIndex = 3
        Assert.True(MessageShownBy(Sub() GetType(Control).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.ListBox1, {New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)})))
        form.Button2.PerformClick()
        Assert.Equal(PrinterPath, ESC_POS.My.Settings.DirectPrint_Port)
    End Sub

    ' Runs the action and closes the message box that it shows; tells whether one was shown.
    Friend Shared Function MessageShownBy(action As Action) As Boolean
        Dim shown = False
        Dim closer As New Timer With {.Interval = 300, .Enabled = True}
        AddHandler closer.Tick, Sub()
                                    Application.OpenForms.Cast(Of Form).Last(Function(f) f.GetType().Name = "MessageBoxForm").Close()
                                    shown = True
                                End Sub
        action()
        closer.Dispose()
        Return shown
    End Function
End Class
