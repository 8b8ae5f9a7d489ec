Option Strict On
Option Explicit On

Module modLockWindowUpdate
    Private Declare Function LockWindowUpdate Lib "user32" (ByVal hWndLock As Integer) As Integer
    Private Declare Function GetDesktopWindow Lib "user32" () As Integer

    ''' <summary>
    ''' Locking passes the desktop window, so drawing of the desktop window is held until
    ''' LockUpdate(False) is called.
    ''' </summary>
    Public Sub LockUpdate(ByVal LockIt As Boolean)
        'locks or unlocks the window from
        'refreshing the supplied window
        If LockIt Then
            LockWindowUpdate(GetDesktopWindow())
        Else
            'any window sent to 0 resets to normal mode
            LockWindowUpdate(0)
        End If
    End Sub

    ''' <summary>
    ''' Unlocking ignores hWnd, because passing 0 releases whichever window is locked and only one
    ''' can be locked at a time.
    ''' </summary>
    Public Sub LockUpdate(ByVal LockIt As Boolean, ByVal hWnd As Integer)
        'locks or unlocks the window from
        'refreshing the supplied window
        If LockIt Then
            LockWindowUpdate(hWnd)
        Else
            'any window sent to 0 resets to normal mode
            LockWindowUpdate(0)
        End If
    End Sub
End Module
