''' <summary>
''' Stand-in for Windows' user32 SendMessageA under Mono (not the real library): libuser32.so
''' hands each call here, and the edit-control message is answered from the live text box.
''' </summary>
Public Class User32
    Private Const EM_LINEINDEX As Integer = &HBB
    Private Const EM_LINELENGTH As Integer = &HC1
    Private Const EM_LINEFROMCHAR As Integer = &HC9
    Private Const EM_GETLINECOUNT As Integer = &HBA
    Private Const EM_GETFIRSTVISIBLELINE As Integer = &HCE

    Public Shared Function SendMessageA(ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
        Dim box As TextBoxBase = TryCast(Control.FromHandle(New IntPtr(hwnd)), TextBoxBase)
        If box Is Nothing Then Return 0
        Select Case wMsg
            Case EM_LINEFROMCHAR
                Return box.GetLineFromCharIndex(If(wParam = -1, box.SelectionStart, wParam))
            Case EM_LINEINDEX
                Return box.GetFirstCharIndexFromLine(If(wParam = -1, box.GetLineFromCharIndex(box.SelectionStart), wParam))
            Case EM_LINELENGTH
                Dim line As Integer = box.GetLineFromCharIndex(wParam)
                Dim start As Integer = box.GetFirstCharIndexFromLine(line)
                Dim finish As Integer = box.GetFirstCharIndexFromLine(line + 1)
                If finish < start Then Return box.TextLength - start
                Dim text As String = box.Text
                If finish > start AndAlso finish <= text.Length AndAlso text(finish - 1) = vbLf Then finish -= 1
                If finish > start AndAlso finish <= text.Length AndAlso text(finish - 1) = vbCr Then finish -= 1
                Return finish - start
            Case EM_GETLINECOUNT
                Return box.GetLineFromCharIndex(box.TextLength) + 1
            Case EM_GETFIRSTVISIBLELINE
                Return box.GetLineFromCharIndex(box.GetCharIndexFromPosition(New Point(1, 1)))
        End Select
        ' Any message not listed, or a handle that is not a text box, just gives 0 here, where
        ' Windows would pass the message to the window's own procedure.
        Return 0
    End Function
End Class
