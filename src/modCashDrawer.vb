''' <summary>
''' Reads and opens a cash drawer through functions imported from usbcr.dll. Each public function
''' brackets a single native call between OpenUSB and CloseUSB, keeps only the lowest bit of that
''' call's result, and turns an exception into a fallback value. dr_GetDrawerState returns that bit
''' (0 or 1), or -1 on an exception. dr_OpenDrawer returns True only when the bit is 0.
''' </summary>
Module modCashDrawer
    Private Declare Unicode Function OpenUSBcr Lib "usbcr.dll" () As Long
    Private Declare Unicode Function CloseUSBcr Lib "usbcr.dll" () As Long
    Private Declare Unicode Function DrawerOpen Lib "usbcr.dll" (ByVal ID As Long) As Long
    Private Declare Unicode Function DrawerState Lib "usbcr.dll" (ByVal ID As Long) As Long

    Private Declare Unicode Function OpenUSB Lib "usbcr.dll" () As Long
    Private Declare Unicode Function CloseUSB Lib "usbcr.dll" () As Long

    Public Function dr_GetDrawerState(ID As Long) As Integer
        Try
            Dim tmp As Long
            OpenUSB()
            tmp = DrawerState(ID) And 1
            CloseUSB()
            Return CInt(tmp)
        Catch ex As Exception
        End Try
        Return -1
    End Function

    Public Function dr_OpenDrawer(ID As Long) As Boolean
        Try
            Dim tmp As Long
            OpenUSB()
            tmp = DrawerOpen(ID) And 1
            CloseUSB()
            Return tmp = 0
        Catch ex As Exception
        End Try
        Return False
    End Function

End Module
