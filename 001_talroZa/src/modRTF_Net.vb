Option Strict On
Option Explicit On 

Imports System.Text.RegularExpressions

Module modRTF_Net
    Const EM_LINEINDEX As Short = &HBB    'Get's first character in a line.
    Const EM_LINELENGTH As Short = &HC1   'Get's the length of a lines based on the passed character index
    Const EM_LINEFROMCHAR As Short = &HC9 'Gets a line number based on the passed character index
    Const EM_GETLINECOUNT As Short = &HBA 'Gets the number of lines in the text control.
    Const EM_GETFIRSTVISIBLELINE As Short = &HCE

    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public Enum LinePosition As Byte
        LinePosition_End = 0
        LinePosition_Front = 1
    End Enum

    '///////////////////////
    '///GET CURRENT LINE INDEX
    Public ReadOnly Property LineNumber(ByVal rtf As RichTextBox) As Integer
        Get
            ' A wParam of -1 asks for the zero-based line holding the caret.
            Return SendMessage(rtf.Handle.ToInt32, EM_LINEFROMCHAR, -1, 0)
        End Get
    End Property

    '///////////////////////
    '///GET CURRENT LINE TEXT
    Public ReadOnly Property LineText(ByVal rtf As RichTextBox) As String
        Get
            'In the .net framework, RichTextBoxes are 0 based.
            'accessing the first line is 0.
            Try
                Return rtf.Lines(LineNumber(rtf))
            Catch ex As Exception
                Return ""
            End Try
        End Get
    End Property

    '////////////////////////////////
    '///GET CURRENT LINE STARTPOSITION
    'This function will return the first character position of the current line
    Public ReadOnly Property LineStartPosition(ByVal rtf As RichTextBox) As Integer
        Get
            Return SendMessage(rtf.Handle.ToInt32, EM_LINEINDEX, LineNumber(rtf), 0)
        End Get
    End Property

    '////////////////////////////////
    '///GET CURRENT LINE LENGTH
    Public ReadOnly Property LineLength(ByVal rtf As RichTextBox) As Integer
        Get
            ' This measures the line containing SelectionStart, excluding its line break.
            Return SendMessage(rtf.Handle.ToInt32, EM_LINELENGTH, rtf.SelectionStart, 0)
        End Get
    End Property

    '////////////////////////////////
    '///GET LINE COUNT
    'This will tell you how many lines are in the RichTextBox
    Public ReadOnly Property LineCount(ByVal rtf As RichTextBox) As Integer
        Get
            ' The control reports at least 1 line, even when empty.
            Return SendMessage(rtf.Handle.ToInt32, EM_GETLINECOUNT, 0, 0)
        End Get
    End Property

    '////////////////////////////////
    '///GET FIRST VISIBLE LINE
    'This will tell you which line is the first one shown in the RichTextBox
    Public ReadOnly Property FirstVisibleLine(ByVal rtf As RichTextBox) As Integer
        Get
            Return SendMessage(rtf.Handle.ToInt32, EM_GETFIRSTVISIBLELINE, 0, 0)
        End Get
    End Property

    '///////////////////////////////////
    '///ABLE TO STICK CURSOR ON SPECIFIC LINE
    'This will move the cursor to the line you specify (get line count before using this to make sure you are going to
    'a valid line number). It will also allow you to specify which end of the line you want the cursor to go to
    Public Sub GoToLine(ByVal rtf As RichTextBox, ByVal LineNumber As Integer, Optional ByVal LinePosition As LinePosition = modRTF_Net.LinePosition.LinePosition_End)
        If IsNumeric(LineNumber) = True Then
            Dim Lines As Integer = LineCount(rtf)
            ' LineNumber is 1-based here, unlike the LineNumber property. With 10 lines, 1 to 10
            ' is accepted and 10 goes to index 9.
            If LineNumber > Lines Or LineNumber < 1 Then
                MessageBox.Show("Not a valid line number", "Not Valid", MessageBoxButtons.OK, _
                                MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, _
                                MessageBoxOptions.DefaultDesktopOnly)
            Else
                rtf.SelectionStart = SendMessage(rtf.Handle.ToInt32, EM_LINEINDEX, LineNumber - 1, 0)
                ' This has to follow setting SelectionStart, because LineLength reads it to
                ' measure the target line.
                If LinePosition = modRTF_Net.LinePosition.LinePosition_End Then rtf.SelectionStart += LineLength(rtf)
            End If
        Else
            MessageBox.Show("Not a valid line number", "Not Valid", MessageBoxButtons.OK, _
                                               MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, _
                                               MessageBoxOptions.DefaultDesktopOnly)
        End If
        rtf.Focus()
    End Sub

    '/////////////////////////////////
    '///GET WORD COUNT
    'This function is not a built in function. This uses the regular expressions namespace
    'that is new to .net. So it will have to be imported on your project before it will work.
    Public ReadOnly Property WordCount(ByVal rtf As RichTextBox) As Integer
        Get
            ' \w+ counts runs of letters, digits and underscores. "it's a_b 42" gives 4.
            For Each word As Match In Regex.Matches(rtf.Text, "\w+")
                WordCount += 1
            Next
        End Get
    End Property

End Module
