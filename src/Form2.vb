' Lists USB printers found in the registry, shows their device-interface paths, and test-prints to
' one of them. On load, each usbprint instance ID goes into both list boxes, and ListBox1 also
' gets an indented tree of matching DeviceClasses entries built by readSubKey. ListBox2 holds only
' the raw IDs, so its selection feeds readPrnGUIDKey for the window title, the test print and the
' second save button. A timer keeps ComboBoxDirectPrint in step with the port list from
' ListAllPorts, and the save buttons store a chosen port string in My.Settings.DirectPrint_Port.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Text
Imports Microsoft.Win32

Public Class Form2
    ''' <summary>
    ''' Access flags and creation disposition passed to CreateFile when opening a printer port as a
    ''' file.
    ''' </summary>
    Private Const GENERIC_READ = &H80000000
    Private Const GENERIC_WRITE = &H40000000
    Private Const OPEN_EXISTING = 3
    ''' <summary>
    ''' Replaced on every ListAllPorts call by a ReDim sized to the current port count.
    ''' </summary>
    Private ports(5) As String
    ''' <summary>
    ''' Binds to the ANSI entry point, so the port path is marshalled as an ANSI string.
    ''' </summary>
    Public Declare Function CreateFile Lib "kernel32" Alias "CreateFileA" _
         (ByVal lpFileName As String, _
          ByVal dwDesiredAccess As Int32, _
          ByVal dwShareMode As Int32, _
          ByVal lpSecurityAttributes As Int32, _
          ByVal dwCreationDisposition As Int32, _
          ByVal dwFlagsAndAttributes As Int32, _
          ByVal hTemplateFile As Int32) As IntPtr


    Private Sub Form2_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The usbprint Enum key holds a Count value plus values named "0", "1", … each holding a
        ' device instance ID; a missing Count falls back to "0", so the loop is skipped.
        Dim PrinterCount As Integer = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\usbprint\Enum", "Count", "0")
        Debug.Print(PrinterCount)
        If PrinterCount > 0 Then
            For i = 0 To PrinterCount - 1
                Dim PrinterInstanceId As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\usbprint\Enum", CStr(i), "0")
                ListBox1.Items.Add(PrinterInstanceId)
                ListBox2.Items.Add(PrinterInstanceId)
                ' Turns an instance ID into the form used in DeviceClasses subkey names, e.g.
                ' "USB\X\1" becomes "##?#USB#X#1"; the return value of readSubKey is not used
                ' here.
                Dim PrinterKeyName = "##?#" + Replace(PrinterInstanceId, "\", "#")
                readSubKey(PrinterKeyName)
                ListBox1.Items.Add("  [2]|---" & readPrnGUIDKey(PrinterInstanceId))
            Next
        End If

    End Sub

    ''' <summary>
    ''' Scans every interface class under DeviceClasses for subkeys whose names contain
    ''' PrinterKeyName, and lists each match in ListBox1. It returns the SymbolicLink of the last
    ''' match, the input unchanged if none match, or the exception message if anything fails.
    ''' </summary>
    Public Function readSubKey(ByVal PrinterKeyName As String) As String
        Try
            ' In VB an empty string also equals Nothing, so both return "".
            If PrinterKeyName = Nothing Then
                Return ""
            End If
            readSubKey = PrinterKeyName
            Const StrPathRoot = "SYSTEM\CurrentControlSet\Control\DeviceClasses"
            Dim Key As Microsoft.Win32.RegistryKey
            ' The key is opened read-only. Any failure ends up in the Catch below.
            Key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(StrPathRoot, False)
            Dim i, j As Integer
            If Key.SubKeyCount > 0 Then
                Dim subKeyNames As String() = Key.GetSubKeyNames
                For i = 0 To subKeyNames.GetLength(0) - 1

                    Dim StrPath As String = "SYSTEM\CurrentControlSet\Control\DeviceClasses\" & subKeyNames(i).ToString
                    Dim reg As Microsoft.Win32.RegistryKey
                    reg = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(StrPath, False)
                    If reg.SubKeyCount > 0 Then
                        Dim subsubKeyNames As String() = reg.GetSubKeyNames
                        For j = 0 To subsubKeyNames.GetLength(0) - 1
                            If subsubKeyNames(j).ToString.IndexOf(PrinterKeyName) <> -1 Then
                                ListBox1.Items.Add("  |---" & reg.Name)
                                ListBox1.Items.Add("      |---" + subsubKeyNames(j).ToString)
                                ' Each matching interface subkey has a "#" child that holds the
                                ' SymbolicLink value; GetValue needs the full name, which reg.Name
                                ' already starts with HKEY_LOCAL_MACHINE.
                                Dim SymbolicLink = reg.Name & "\" & subsubKeyNames(j).ToString & "\#"
                                readSubKey = My.Computer.Registry.GetValue(SymbolicLink, "SymbolicLink", "")
                                ListBox1.Items.Add("            |---" & readSubKey)
                            End If
                        Next
                    End If
                    reg.Close()
                Next
            End If
            Key.Close()
        Catch ex As Exception
            readSubKey = ex.Message
        End Try
    End Function


    ''' <summary>
    ''' Adds four lines per value: a separator, the key name, a dash line and the value text.
    ''' </summary>
    Private Sub readValue(ByVal r As RegistryKey)
        If r.ValueCount > 0 Then
            Dim ValueNames As String() = r.GetValueNames
            For o = 0 To ValueNames.GetLength(0) - 1
                ListBox1.Items.Add("####")
                ListBox1.Items.Add(r.Name)
                ListBox1.Items.Add("----")
                ListBox1.Items.Add((r.GetValue(ValueNames(o)).ToString))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Queries WMI for USB hubs and adds each PNPDeviceID and a built interface path to ListBox1.
    ''' The return value is the path for the last hub, or "" when there are none or the query
    ''' throws.
    ''' </summary>
    Public Function USBInfo() As String
        USBInfo = ""
        Dim objShell As Object
        Dim objWMIService As Object
        Dim objItems As Object
        Dim objItem As Object
        Dim strUSBDevice As Object
        Dim found As Boolean
        Try
            objShell = CreateObject("wscript.shell")
            objWMIService = GetObject("winmgmts:\\.\root\cimv2")
            objItems = objWMIService.ExecQuery("select * from win32_usbhub ")

            strUSBDevice = ""
            If objItems.Count > 0 Then
                For Each objItem In objItems
                    strUSBDevice = objItem.PNPDeviceID
                    ListBox1.Items.Add(strUSBDevice)
                    ' Same "\" to "#" replacement as in Form2_Load, with a "\\?\" prefix and a
                    ' fixed interface GUID suffix.
                    USBInfo = "\\?\" & Replace(strUSBDevice, "\", "#") & "#{A5DCBF10-6530-11D2-901F-00C04FB951ED}"
                    ListBox1.Items.Add(USBInfo)
                    found = True
                Next
            End If

            objWMIService = Nothing
            objItems = Nothing
            objShell = Nothing

        Catch ex As Exception
        End Try
    End Function

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Both save buttons stay disabled unless the test ticket is written without an exception.
        ButtonSavePrnCfg.Enabled = False
        ButtonSavePrnCfg2.Enabled = ButtonSavePrnCfg.Enabled
        Dim ticket As String = PrintTicketTest("xxx" & vbCrLf & "NO.COD.", Now, Now, True, 0)
        Dim PORTNAME As String = readPrnGUIDKey(ListBox2.Text)
        Dim HANDLE As IntPtr
        Try
            ' The LPT1 fallback runs only if the call itself throws; a failed open returns -1
            ' instead and is handled below.
            HANDLE = CreateFile(PORTNAME, GENERIC_READ Or GENERIC_WRITE, 0, 0, OPEN_EXISTING, 0, 0)
        Catch ex As Exception
            HANDLE = CreateFile("LPT1", GENERIC_READ Or GENERIC_WRITE, 0, 0, OPEN_EXISTING, 0, 0)
        End Try

        Try
            If HANDLE.ToInt32 = -1 Then
                MsgBox("打开端口异常")
                Exit Sub
            End If
            Dim FILESTREAM As FileStream = New FileStream(HANDLE, FileAccess.ReadWrite)
            ' Encoding.Default is the system ANSI code page. Closing the writer flushes the ticket
            ' before the stream is closed.
            Dim fileWrite As StreamWriter = New StreamWriter(FILESTREAM, System.Text.Encoding.Default)

            fileWrite.Write(ticket)

            fileWrite.Close()
            FILESTREAM.Close()
            ButtonSavePrnCfg.Enabled = True
            ButtonSavePrnCfg2.Enabled = ButtonSavePrnCfg.Enabled
        Catch ex As Exception
            MsgBox("没有连接打印机！")
        End Try

    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListBox2.SelectedIndexChanged
        Me.Text = readPrnGUIDKey(ListBox2.Text)
    End Sub


    Private Sub ButtonSavePrnCfg_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSavePrnCfg.Click
        My.Settings.DirectPrint_Port = ListBox2.Text
    End Sub


    ''' <summary>
    ''' Fixed entries go at indices 0–4, then USB printer IDs, then serial ports. With 2 printers
    ''' and 1 serial port, ReDim ports(7) gives 8 slots, filled exactly up to n = 7.
    ''' </summary>
    Function ListAllPorts() As String()
        Dim p As String
        Dim num As Integer = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\usbprint\Enum", "Count", "0")
        ReDim ports(num + My.Computer.Ports.SerialPortNames.Count + 4)
        ports(0) = "LPT1"
        ports(1) = "LPT2"
        ports(2) = "USB"
        ports(3) = "Pi"
        ports(4) = "\\网络打印机"
        Dim n As Integer = 4
        Dim PrinterInstanceId As String

        If num > 0 Then
            For i = 0 To num - 1
                PrinterInstanceId = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\usbprint\Enum", CStr(i), "0")
                n += 1
                ports(n) = PrinterInstanceId
            Next
        End If
        For Each p In My.Computer.Ports.SerialPortNames
            n += 1
            ports(n) = p
        Next
        Return ports
    End Function


    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ListAllPorts()
        Dim portCount As Integer = ports.Length
        Dim i, j As Integer
        ' A change in count rebuilds the list; otherwise only entries whose text differs are
        ' replaced, which avoids a rebuild on every tick.
        If portCount <> ComboBoxDirectPrint.Items.Count Then

            ComboBoxDirectPrint.Items.Clear()
            If portCount > 0 Then
                For i = 0 To portCount - 1
                    ' Slots left as Nothing are shown as empty strings.
                    ComboBoxDirectPrint.Items.Add(IIf(ports(i) <> Nothing, ports(i), ""))
                Next
            End If
        Else
            If portCount > 0 Then
                For j = 0 To portCount - 1
                    If ComboBoxDirectPrint.Items(j) <> ports(j) Then
                        ComboBoxDirectPrint.Items(j) = IIf(ports(j) <> Nothing, ports(j), "")
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the readPrnGUIDKey result, while ButtonSavePrnCfg stores the raw ListBox2 entry.
    ''' </summary>
    Private Sub ButtonSavePrnCfg2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSavePrnCfg2.Click
        My.Settings.DirectPrint_Port = readPrnGUIDKey(ListBox2.Text)

    End Sub

    Private Sub ListBox1_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseDoubleClick
        If ListBox1.SelectedItem Is Nothing Then
            Exit Sub
        End If
        ' Longer prefixes are removed first, because "  |---" is the tail of "      |---" and
        ' would otherwise leave its leading spaces behind.
        Me.Text = ListBox1.SelectedItem.ToString.Replace("            |---", "").Replace("      |---", "").Replace("  [2]|---", "").Replace("  |---", "")
        My.Computer.Clipboard.SetText(Me.Text)
        MsgBox("复制到剪贴板")
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Me.Text = ListBox1.SelectedItem.ToString.Replace("            |---", "").Replace("      |---", "").Replace("  [2]|---", "").Replace("  |---", "")
    End Sub


    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' Stores whatever text is on the clipboard, for example a path copied from ListBox1, as
        ' the port setting without checking it.
        My.Settings.DirectPrint_Port = My.Computer.Clipboard.GetText

    End Sub
End Class
