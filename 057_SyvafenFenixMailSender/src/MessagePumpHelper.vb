Imports System.Runtime.InteropServices
Imports System.Threading.Tasks

''' <summary>
''' Helper trieda pre waiting s message pump, aby Windows neoznačoval okno ako "not responding"
''' </summary>
Public Module MessagePumpHelper
    Private Const PM_REMOVE As UInt32 = &H1

    <DllImport("user32.dll")>
    Private Function PeekMessage(ByRef lpMsg As MSG, hWnd As IntPtr, wMsgFilterMin As UInt32, wMsgFilterMax As UInt32, wRemoveMsg As UInt32) As Boolean
    End Function

    <DllImport("user32.dll")>
    Private Function TranslateMessage(ByRef lpMsg As MSG) As Boolean
    End Function

    <DllImport("user32.dll")>
    Private Function DispatchMessage(ByRef lpMsg As MSG) As IntPtr
    End Function

    Private Structure MSG
        Public hwnd As IntPtr
        Public message As UInt32
        Public wParam As IntPtr
        Public lParam As IntPtr
        Public time As UInt32
        Public pt As System.Drawing.Point
    End Structure

    ''' <summary>
    ''' Čaká na dokončenie tasku s message pumpom, aby Windows neoznačil okno ako "not responding"
    ''' Alternatívne môže byť použité Task.Run(Function() ...).Result, ale to vyžaduje
    ''' presun celého kódu do Task.Run čo je komplikovanejšie
    ''' </summary>
    Public Function WaitWithMessagePump(Of T)(task As Task(Of T), Optional sleepMs As Integer = 50) As T
        While Not task.IsCompleted
            PumpOnce()
            Threading.Thread.Sleep(sleepMs)
        End While
        Return task.GetAwaiter().GetResult()
    End Function

    Public Sub WaitWithMessagePump(task As Task, Optional sleepMs As Integer = 50)
        While Not task.IsCompleted
            PumpOnce()
            Threading.Thread.Sleep(sleepMs)
        End While
        task.GetAwaiter().GetResult()
    End Sub

    Private Sub PumpOnce()
        Dim pumpMessage As MSG
        While PeekMessage(pumpMessage, IntPtr.Zero, 0, 0, PM_REMOVE)
            TranslateMessage(pumpMessage)
            DispatchMessage(pumpMessage)
        End While
    End Sub
End Module
