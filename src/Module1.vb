''' <summary>
''' Builds ESC/POS byte strings for receipt printers and maps a USB printer instance name to its
''' device path. PrintTicketTest resets the printer (ESC @), sets alignment from left with ESC a,
''' wraps str in ESC E 1/0 when bold, adds a dash rule as wide as the PrnOneLineWords setting and
''' both times as yyyy-MM-dd HH:mm:ss, then feeds (ESC d 4) and cuts (GS V A 3). readPrnGUIDKey
''' lowercases "##?#" plus name with each \ turned into #, finds the first device-class subkey
''' containing it and returns its "#\SymbolicLink" value, or "" for an empty name, a missing class
''' key or no match.
''' </summary>
Module Module1

    Public Const ESC As String = Chr(27)
    Public Const GS As String = Chr(29)

    ''' <summary>
    ''' 测试小票: 对齐 left (0 左, 1 中, 2 右), 粗体文字, 一行宽的分隔线, 两个时间, 走纸并切纸
    ''' </summary>
    Public Function PrintTicketTest(ByVal str As String, ByVal time1 As Date, ByVal time2 As Date, ByVal bold As Boolean, ByVal left As Integer) As String
        Dim text As String = ESC & "@"
        text &= ESC & "a" & Chr(left)
        If bold = True Then
            text &= ESC & "E" & Chr(1) & str & ESC & "E" & Chr(0)
        Else
            text &= str
        End If
        text &= vbCrLf & New String("-"c, My.Settings.PrnOneLineWords) & vbCrLf
        text &= time1.ToString("yyyy-MM-dd HH:mm:ss") & vbCrLf
        text &= time2.ToString("yyyy-MM-dd HH:mm:ss") & vbCrLf
        text &= ESC & "d" & Chr(4)
        text &= GS & "V" & "A" & Chr(3)
        Return text
    End Function

    ''' <summary>
    ''' USB 打印机 (usbprint\Enum 中的项) 的设备路径, 即 USB 打印机接口类下对应子键 "#" 的 SymbolicLink
    ''' </summary>
    Public Function readPrnGUIDKey(ByVal name As String) As String
        If name = "" Then Return ""
        Const StrPathRoot = "SYSTEM\CurrentControlSet\Control\DeviceClasses\{28d78fad-5a12-11d1-ae5b-0000f803a951}"
        Using Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(StrPathRoot)
            If Key Is Nothing Then Return ""
            Dim PrinterKeyName As String = ("##?#" & Replace(name, "\", "#")).ToLower
            For Each subKeyName As String In Key.GetSubKeyNames
                If subKeyName.ToLower.IndexOf(PrinterKeyName) <> -1 Then
                    Return My.Computer.Registry.GetValue(Key.Name & "\" & subKeyName & "\#", "SymbolicLink", "")
                End If
            Next
        End Using
        Return ""
    End Function
End Module
