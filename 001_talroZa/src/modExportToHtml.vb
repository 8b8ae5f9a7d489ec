' Turns the text of a RichTextBox into HTML, either plain (HTML-encoded, with line feeds as <br>
' and tabs as non-breaking spaces) or colour-coded, where keywords and comments are wrapped in
' font tags. GetExportCode returns the markup with an optional header and footer, while ExportCode
' always adds both and hands the result to WriteFile. The colour-coded path goes through
' HTML_Body, which splits each line into words, checks them with IsKeyword, and then puts the
' generated markup into the RichTextBox itself, so the control's text is changed by the export.
Option Strict On
Option Explicit On 
Imports System.Text

Module modExportToHtml

    Public Function GetExportCode(ByVal IncludeHeader As Boolean, ByVal IncludeFooter As Boolean, _
                                  ByVal ColorCode As Boolean, ByVal RTF As RichTextBox, _
                                  ByVal KeyWordColor As Color, ByVal CommentColor As Color, _
                                  ByVal NormalTextColor As Color, ByVal KeywordList As String, _
                                  ByVal KeywordDelimiter As String, ByVal CommentCharacter As String, _
                                  ByVal TextFont As Font) As String

        Dim HTML As New StringBuilder
        Dim KeyWordStart As String
        Dim KeyWordEnd As String
        Dim CommentStart As String
        Dim NormalStart As String
        Dim Header As String
        Dim Footer As String

        ' The font size is formatted with the invariant culture, so a size of 9.75 is written as
        ' "9.75pt" even where the current culture uses a decimal comma.
        Header = "<html><head><title>Source Code</title></head><body style=" & Chr(34) & _
            "font-family:" & TextFont.Name & "; font-size:" & TextFont.SizeInPoints.ToString(Globalization.CultureInfo.InvariantCulture) & "pt;" & Chr(34) & ">"
        Footer = "</body></html>"

        If ColorCode Then
            ' ColorTranslator.ToHtml gives a hex form such as "#FF0000" for Color.FromArgb(255, 0,
            ' 0), which goes straight into the quoted color attribute.
            KeyWordStart = "<font color=" & Chr(34) & ColorTranslator.ToHtml(KeyWordColor) & Chr(34) & ">"
            CommentStart = "<font color=" & Chr(34) & ColorTranslator.ToHtml(CommentColor) & Chr(34) & ">"
            NormalStart = "<font color=" & Chr(34) & ColorTranslator.ToHtml(NormalTextColor) & Chr(34) & ">"
            KeyWordEnd = "</font>"
            With HTML
                If IncludeHeader = True Then .Append(Header)
                ' After this call the RichTextBox shows the HTML markup instead of the original
                ' text, because HTML_Body writes its result back into RTF.Text.
                .Append(HTML_Body(RTF, KeyWordStart, CommentStart, NormalStart, KeyWordEnd, _
                                  KeywordList, KeywordDelimiter, CommentCharacter))
                If IncludeFooter = True Then .Append(Footer)
            End With
        Else
            With HTML
                If IncludeHeader = True Then .Append(Header)
                ' The text is HTML-encoded, then line feeds and tabs are converted. Each tab becomes
                ' five non-breaking spaces.
                .Append(Replace(Replace(Net.WebUtility.HtmlEncode(RTF.Text), vbLf, "<br>"), vbTab, "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;"))
                If IncludeFooter = True Then .Append(Footer)
            End With
        End If
        Return HTML.ToString
    End Function

    ''' <summary>
    ''' Builds the same markup as GetExportCode with header and footer always present, then writes
    ''' it to FilePath, replacing any existing file.
    ''' </summary>
    Public Sub ExportCode(ByVal FilePath As String, ByVal ColorCode As Boolean, _
                          ByVal RTF As RichTextBox, ByVal KeyWordColor As Color, _
                          ByVal CommentColor As Color, ByVal NormalTextColor As Color, _
                          ByVal KeywordList As String, ByVal KeywordDelimiter As String, _
                          ByVal CommentCharacter As String, ByVal TextFont As Font)

        Dim HTML As New StringBuilder
        Dim KeyWordStart As String
        Dim KeyWordEnd As String
        Dim CommentStart As String
        Dim NormalStart As String
        Dim Header As String
        Dim Footer As String

        Header = "<html><head><title>Source Code</title></head><body style=" & Chr(34) & _
            "font-family:" & TextFont.Name & "; font-size:" & TextFont.SizeInPoints.ToString(Globalization.CultureInfo.InvariantCulture) & "pt;" & Chr(34) & ">"
        Footer = "</body></html>"

        If ColorCode Then
            KeyWordStart = "<font color=" & Chr(34) & ColorTranslator.ToHtml(KeyWordColor) & Chr(34) & ">"
            CommentStart = "<font color=" & Chr(34) & ColorTranslator.ToHtml(CommentColor) & Chr(34) & ">"
            NormalStart = "<font color=" & Chr(34) & ColorTranslator.ToHtml(NormalTextColor) & Chr(34) & ">"
            KeyWordEnd = "</font>"
            With HTML
                .Append(Header)
                .Append(HTML_Body(RTF, KeyWordStart, CommentStart, NormalStart, KeyWordEnd, _
                                  KeywordList, KeywordDelimiter, CommentCharacter))
                .Append(Footer)
            End With
        Else
            With HTML
                .Append(Header)
                .Append(Replace(Replace(Net.WebUtility.HtmlEncode(RTF.Text), vbLf, "<br>"), vbTab, "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;"))
                .Append(Footer)
            End With
        End If

        WriteFile(FilePath, HTML.ToString)
    End Sub

    Private Sub WriteFile(ByVal FilePath As String, ByVal FileContent As String)
        Dim F As IO.FileStream
        Dim SW As IO.StreamWriter

        ' FileMode.Create truncates an existing file to zero length, so the seek to the end below
        ' lands at position 0 and the content is not appended.
        F = New IO.FileStream(FilePath, IO.FileMode.Create, IO.FileAccess.Write)
        SW = New IO.StreamWriter(F)
        With SW
            .BaseStream.Seek(0, IO.SeekOrigin.End)
            .Write(FileContent)
            .Flush()
            ' Closing the writer also closes F, so the later F.Close is a repeated close that does
            ' nothing more.
            .Close()
        End With
        F.Close()
        SW = Nothing
        F = Nothing
    End Sub

    ''' <summary>
    ''' Works line by line, splitting each line at space, period and parentheses, emitting those
    ''' delimiters unchanged after the word they end, and cutting the line at the first comment
    ''' marker found outside quotes.
    ''' </summary>
    Private Function HTML_Body(ByVal RTF As RichTextBox, ByVal KeywordTag As String, _
                               ByVal CommentTag As String, ByVal NormalTag As String, _
                               ByVal EndTag As String, ByVal KeywordList As String, _
                               ByVal KeywordDelimiter As String, ByVal CommentCharacter As String) As String
        Dim i As Integer
        Dim j As Integer
        Dim CharLen As Integer
        Dim HTML As New StringBuilder
        Dim CurrentChar As String
        Dim Line As String
        Dim Word As String
        Dim Keywords() As String
        Dim Processing As String
        Dim ProcessLine As Boolean
        Dim Quote As Boolean

        Keywords = Split(KeywordList, KeywordDelimiter)
        ' Painting is locked while the control's text is replaced; the matching LockUpdate(False)
        ' below must still run, or drawing stays locked.
        LockUpdate(True)
        With RTF
            For i = 0 To .Lines.GetUpperBound(0)
                ' The trailing space makes the last word of every line pass through the delimiter
                ' branch; a word still pending when the loop ends is never added to Processing.
                Line = Replace(Replace(.Lines(i), vbLf, ""), vbTab, "     ") & " "
                CharLen = Len(Line)
                Word = ""
                Processing = ""
                For j = 1 To CharLen
                    CurrentChar = Mid(Line, j, 1)

                    ' For "Dim x(1)" the words "Dim", "x" and "1" are each checked at the
                    ' following space, "(" or ")", and only list matches get the keyword tag.
                    If CurrentChar = " " Or CurrentChar = "." Or CurrentChar = "(" Or CurrentChar = ")" Then
                        'First, see if the current word is a keyword
                        If IsKeyword(Keywords, Word) Then
                            Word = KeywordTag & Word & EndTag
                        End If
                        Processing = Processing & Word & CurrentChar
                        Word = ""
                    Else

                        'Look for quotes, the reason is to not allow comment highlighting
                        'inside quotes
                        If CurrentChar = """" Then Quote = Not Quote

                        ' This compares the current character plus the next
                        ' Len(CommentCharacter)-1 characters. With "//", "a // b" matches at the
                        ' first slash. An empty CommentCharacter marks no comment.
                        If CommentCharacter <> "" AndAlso (CurrentChar & Mid(Line, j + 1, Len(CommentCharacter) - 1) _
                            = CommentCharacter) AndAlso Not Quote Then
                            ' The pending word is kept, and the rest of the line goes, encoded,
                            ' inside the comment tag.
                            Word &= CommentTag & Net.WebUtility.HtmlEncode(Mid(Line, j)) & EndTag
                            ' Exit For skips the rest of the line, since all of it is already
                            ' inside the comment tag.
                            Processing &= Word & " "
                            ' don't process rest of the line because its a comment
                            ProcessLine = False
                            Exit For
                        Else
                            'make the character able to be put into an HTML page
                            If CurrentChar = Chr(34) Then CurrentChar = "&quot;"
                            ' Each character is escaped once, so the "&" in "&quot;" from the line
                            ' above is not turned into "&amp;quot;". Keywords are matched against
                            ' this escaped form, so a keyword containing < or & would not match.
                            If CurrentChar = "&" Then CurrentChar = "&amp;"
                            If CurrentChar = "<" Then CurrentChar = "&lt;"
                            If CurrentChar = ">" Then CurrentChar = "&gt;"
                            Word = Word & CurrentChar
                        End If
                    End If

                Next
                'replace the tabs with html tabs
                Processing = Replace(Processing, "     ", "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;") & "<br>"
                HTML.Append(Processing)
            Next
            .Clear()
            ' The control holds the generated markup from here on, and that same text is what the
            ' function returns.
            .Text = HTML.ToString
        End With
        LockUpdate(False)
        Return RTF.Text

    End Function

    ''' <summary>
    ''' Array.BinarySearch only finds words reliably if the keyword list is sorted in the order of
    ''' the default string comparer. A negative result means no match. With the list "Dim,End,If",
    ''' "If" is found at index 2 and "Loop" gives a negative value.
    ''' </summary>
    Private Function IsKeyword(ByVal KeyWordArray As System.Array, ByVal Word As String) As Boolean
        'This uses the array.binarysearch function. it uses the search algorithm
        'to locate the word you specify.
        'This is mainly to keep from doing "if" statements for each keyword that we
        'have.

        'http://msdn.microsoft.com/library/default.asp?url=/library/en-us/cpref/html/frlrfsystemarraysclassbinarysearchtopic.asp

        If Array.BinarySearch(KeyWordArray, Trim(Word)) < 0 Then
            Return False
        Else
            Return True
        End If
    End Function

End Module
