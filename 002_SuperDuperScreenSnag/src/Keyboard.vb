Option Explicit On

Public Class Keyboard

    Private Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Int32, ByVal dwExtraInfo As Int32) ' Keyboard api.

    ''' <summary>
    ''' Sends the Print Screen key. AltPressed only changes the scan code from 0 to 1.
    ''' </summary>
    Friend Shared Sub CaptureScreen(ByVal AltPressed As Boolean)
        Dim bScan As Byte = 0
        If AltPressed Then
            bScan = 1
        End If
        keybd_event(Keys.PrintScreen, bScan, 0, 0)
    End Sub

End Class
