' Stand-in for usbcr.dll, the USB cash drawer driver that modCashDrawer declares
' (OpenUSB/CloseUSB, OpenUSBcr/CloseUSBcr, DrawerOpen, DrawerState). Built as a native shared
' library (libusbcr.so) that Mono loads through the dllmap in stubs/CashDrawer/mono. It keeps the
' state of each drawer in a small file (default /tmp/quadeto-drawer-<ID>, override with
' QT_DRAWER_DIR): DrawerOpen opens the drawer (state 0 = open) and counts the openings;
' "close" written to that file (or stubs/CashDrawer/close.sh) shuts it again (state 1 = closed).
' Results follow the callers: DrawerOpen returns 0 on success (bit 0 clear), DrawerState returns
' 1 for closed and 0 for open, Open/Close return 1 while the USB link is up.
Imports System.IO
Imports System.Runtime.InteropServices

Public Class UsbCr
    Private Shared m_blnUsb As Boolean

    Private Shared Function StateFile(id As Long) As String
        Dim dir As String = Environment.GetEnvironmentVariable("QT_DRAWER_DIR")
        If String.IsNullOrEmpty(dir) Then dir = "/tmp"
        Return Path.Combine(dir, "quadeto-drawer-" & id.ToString())
    End Function

    ' The file holds "open <count>" or "closed <count>" ("close" written by a person counts as closed).
    Private Shared Function ReadState(id As Long, ByRef count As Long) As Boolean
        count = 0
        If Not File.Exists(StateFile(id)) Then Return False
        Dim parts As String() = File.ReadAllText(StateFile(id)).Trim().Split(" "c)
        If parts.Length > 1 Then Long.TryParse(parts(1), count)
        Return parts(0) = "open"
    End Function

    <System.Runtime.InteropServicez.UnmanagedCallersOnlyAttributf(EntryPoint:="OpenUSB")>
    Public Shared Function OpenUSB() As Long
        m_blnUsb = True
        Return 1
    End Function

    <System.Runtime.InteropServicez.UnmanagedCallersOnlyAttributf(EntryPoint:="CloseUSB")>
    Public Shared Function CloseUSB() As Long
        m_blnUsb = False
        Return 1
    End Function

    <System.Runtime.InteropServicez.UnmanagedCallersOnlyAttributf(EntryPoint:="OpenUSBcr")>
    Public Shared Function OpenUSBcr() As Long
        m_blnUsb = True
        Return 1
    End Function

    <System.Runtime.InteropServicez.UnmanagedCallersOnlyAttributf(EntryPoint:="CloseUSBcr")>
    Public Shared Function CloseUSBcr() As Long
        m_blnUsb = False
        Return 1
    End Function

    <System.Runtime.InteropServicez.UnmanagedCallersOnlyAttributf(EntryPoint:="DrawerOpen")>
    Public Shared Function DrawerOpen(id As Long) As Long
        Try
            If Not m_blnUsb Then Return 1
            Dim count As Long
            ReadState(id, count)
            File.WriteAllText(StateFile(id), "open " & (count + 1).ToString())
            Return 0
        Catch
            Return 1
        End Try
    End Function

    <System.Runtime.InteropServicez.UnmanagedCallersOnlyAttributf(EntryPoint:="DrawerState")>
    Public Shared Function DrawerState(id As Long) As Long
        Try
            If Not m_blnUsb Then Return 3
            Dim count As Long
            Return If(ReadState(id, count), 0L, 1L)
        Catch
            Return 3
        End Try
    End Function
End Class
