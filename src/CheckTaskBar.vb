Imports System.Runtime.InteropServices

Public Class CheckTaskBar
    ' Import necessary Windows API functions
    <DllImport("user32.dll", SetLastError:=True)>
    Private Shared Function SendMessageTimeout(hWnd As IntPtr, Msg As UInteger, wParam As IntPtr, lParam As IntPtr, flags As UInteger, timeout As UInteger, ByRef result As IntPtr) As IntPtr
    End Function

    <DllImport("user32.dll", SetLastError:=True)>
    Private Shared Function FindWindow(className As String, windowName As String) As IntPtr
    End Function

    ' Constants for SendMessageTimeout
    Private Const WM_NULL As Integer = &H0
    Private Const SMTO_ABORTIFHUNG As Integer = &H2

    ' Method to check if the taskbar is responsive
    Public Shared Function IsTaskbarResponsive() As Boolean
        ' Find the taskbar window handle
        Dim taskbarHandle As IntPtr = FindWindow("Shell_TrayWnd", Nothing)
        ' If no Shell_TrayWnd window exists, the taskbar is reported as not responsive.
        If taskbarHandle = IntPtr.Zero Then
            ' Taskbar window not found
            Return False
        End If

        ' Send a null message to the taskbar with a timeout of 500ms
        Dim result As IntPtr = IntPtr.Zero
        ' WM_NULL does no work; it only tests whether the taskbar thread is processing messages.
        ' With SMTO_ABORTIFHUNG the call returns at once if the system already considers that
        ' thread hung, instead of waiting the full 500 ms.
        Dim sendResult As IntPtr = SendMessageTimeout(taskbarHandle, WM_NULL, IntPtr.Zero, IntPtr.Zero, SMTO_ABORTIFHUNG, 500, result)
        ' A zero return means the call either timed out or failed, and both cases count as not
        ' responsive.
        If sendResult = IntPtr.Zero Then
            ' No response from the taskbar
            Return False
        End If

        ' Taskbar is responsive
        Return True
    End Function

    ' Method to show the taskbar status in a message box
    Public Sub CheckTaskbarStatus()
        If IsTaskbarResponsive() Then
            MessageBox.Show("Taskbar is responsive.")
        Else
            MessageBox.Show("Taskbar is frozen.")
        End If
    End Sub
End Class
