' Reports how many whole seconds have passed since the last keyboard or mouse input, by comparing
' the GetLastInputInfo tick stamp with the current tick count.
Imports System.Runtime.InteropServices

Public Class IdleTime
    <StructLayout(LayoutKind.Sequential)>
    Public Structure LASTINPUTINFO
        Public cbSize As Integer
        Public dwTime As Integer
    End Structure

    <Runtime.InteropServices.DllImport("User32.dll", EntryPoint:="GetLastInputInfo", ExactSpelling:=True, CharSet:=Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Private Shared Function GetLastInputInfo(ByRef lastInput As LASTINPUTINFO) As Boolean
    End Function

    Public ReadOnly Property IdleTimeSec As Integer
        Get
            Dim lastInput As New LASTINPUTINFO()
            lastInput.cbSize = Runtime.InteropServices.Marshal.SizeOf(lastInput)
            If GetLastInputInfo(lastInput) Then
                ' The mask keeps the difference right across tick-counter wraparound: a current
                ' count of -2147483648 minus a stamp of 2147483647 masks to 1 ms.
                Return ((CLng(Environment.TickCount) - lastInput.dwTime) And &HFFFFFFFFL) / 1000.0
            End If
            Return 0
        End Get
    End Property
End Class
