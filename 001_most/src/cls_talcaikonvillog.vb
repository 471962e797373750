Imports System.Runtime.InteropServices

''' <summary>
''' Flashes the window's title bar and/or taskbar button, e.g. on an incoming call or chat message.
''' </summary>
Public Class cls_talcaikonvillog

    <StructLayout(LayoutKind.Sequential)>
    Private Structure FLASHWINFO
        Public cbSize As UInteger
        Public hwnd As IntPtr
        Public dwFlags As UInteger
        Public uCount As UInteger
        Public dwTimeout As UInteger
    End Structure

    Private Const FLASHW_CAPTION As UInteger = 1
    Private Const FLASHW_TRAY As UInteger = 2

    <DllImport("user32.dll")>
    Private Shared Function FlashWindowEx(ByRef pwfi As FLASHWINFO) As Boolean
    End Function

    ''' <summary>
    ''' Flashes nHanyszor times: the caption when lCimsor, the taskbar button when lTalcaGomb. Under
    ''' Mono (Linux) there is no user32, and the window manager gives no such call: nothing happens.
    ''' </summary>
    Public Shared Sub FlashWindow(hWnd As IntPtr, lCimsor As Boolean, lTalcaGomb As Boolean, nHanyszor As Integer)
        If Environment.OSVersion.Platform = PlatformID.Unix Then Exit Sub
        Dim fi As New FLASHWINFO
        fi.cbSize = CUInt(Marshal.SizeOf(fi))
        fi.hwnd = hWnd
        fi.dwFlags = IIf(lCimsor, FLASHW_CAPTION, 0UI) Or IIf(lTalcaGomb, FLASHW_TRAY, 0UI)
        fi.uCount = CUInt(nHanyszor)
        fi.dwTimeout = 0
        FlashWindowEx(fi)
    End Sub
End Class
