' Declares the user32 functions that convert a point in place between a window's client and screen
' coordinates. SetLastError lets callers read the Win32 error after a False result.
Imports System
Imports System.Runtime.InteropServices
Imports System.Windows.Forms


Module User32DllCalls
    <DllImport("user32", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Function ScreenToClient(ByVal hWnd As IntPtr, ByRef lpPoint As Point) As Boolean
    End Function
    <DllImport("user32", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Function ClientToScreen(ByVal hWnd As IntPtr, ByRef lpPoint As Point) As Boolean
    End Function
End Module
