''' <summary>
''' Checks the code box's colouring, text and one-step undo by driving it as a user does. Each test
''' builds a shown box with NewBox, then types, sets or pastes text. Colours are read back by
''' selecting a range of the inner RichTextBox with ColorOf. They are compared through ToArgb, so a
''' named colour and the same colour read back from the box match. The first test closes its box
''' before making a second, and every test closes its form at the end.
''' </summary>
Public Class ColorTests
    <Fact>
    Public Sub TypingColoursKeywordsAndCommentsAndKeepsTheText()
        Dim box As talroZa = NewBox()
        Dim keyUps As Integer = 0
        AddHandler box.KeyUp, Sub(s, e) keyUps += 1
        TypeText(box, "Dim x ' note")
        Assert.Equal("Dim x ' note", box.Text)
        ' Typing leaves the caret after all 12 characters of "Dim x ' note". KeyUp reaches the
        ' host once per character, so the box's own key handling neither swallows nor repeats the
        ' event.
        Assert.Equal(12, box.RTF.SelectionStart)
        Assert.Equal(12, keyUps)
        ' The colours are the box's defaults, since NewBox sets none: Blue for "Dim" (0 to 2),
        ' Black for "x" at 4, and Green from the marker at 6 to the line's end (6 to 11).
        Assert.Equal(Color.Blue.ToArgb(), ColorOf(box, 0, 3).ToArgb())
        Assert.Equal(Color.Black.ToArgb(), ColorOf(box, 4, 1).ToArgb())
        Assert.Equal(Color.Green.ToArgb(), ColorOf(box, 6, 6).ToArgb())
        Close(box)

        ' With no comment character nothing is a comment.
        box = NewBox("")
        TypeText(box, "Dim ""a""")
        Assert.Equal(Color.Blue.ToArgb(), ColorOf(box, 0, 3).ToArgb())
        ' The quoted "a" with its quotes (4 to 6) stays Black, so quotes alone get no colour.
        Assert.Equal(Color.Black.ToArgb(), ColorOf(box, 4, 3).ToArgb())
        Close(box)
    End Sub

    <Fact>
    Public Sub CommentMarkerInsideQuotesIsNotColoured()
        Dim box As talroZa = NewBox()
        TypeText(box, "s = ""it's"" ' end")
        ' The apostrophe inside "it's" lies within quotes, so "it's" with its quotes (4 to 9)
        ' stays Black and only the marker at 11 opens the comment, running to 15.
        Assert.Equal(Color.Black.ToArgb(), ColorOf(box, 4, 6).ToArgb())
        Assert.Equal(Color.Green.ToArgb(), ColorOf(box, 11, 5).ToArgb())
        Close(box)
    End Sub

    <Fact>
    Public Sub LongCommentMarkerOnALineWithQuotesStartsAtTheFullMarker()
        Dim box As talroZa = NewBox("//")
        ' The lone slash at 8 matches only the first character of "//", so "/ 2" (8 to 10) stays
        ' Black and the comment starts at 12, where both characters match.
        TypeText(box, "s = ""a"" / 2 // half")
        Assert.Equal(Color.Black.ToArgb(), ColorOf(box, 8, 3).ToArgb())
        Assert.Equal(Color.Green.ToArgb(), ColorOf(box, 12, 7).ToArgb())
        Close(box)
    End Sub

    <Fact>
    Public Sub PasteAndAppendTextColourEveryNewLineFromTheInsertPointAndRepaintTheSidebar()
        Dim box As talroZa = NewBox()
        Dim sidebarPaints As Integer = 0
        AddHandler box.Panel_LineNumbers.Paint, Sub(s, e) sidebarPaints += 1
        ' Each call starts where the last call left the position: past the end of the new text.
        box.AppendText("x" & vbLf & "y" & vbLf & "z z z z z")
        box.Text = ""
        ' The paste must colour each pasted line, not just the one the caret ends on: in "If a",
        ' "' b", the keyword "If" is at 0 and the comment "' b" spans 5 to 7.
        Clipboard.SetText("If a" & vbLf & "' b")
        box.Paste()
        Assert.Equal(Color.Blue.ToArgb(), ColorOf(box, 0, 2).ToArgb())
        Assert.Equal(Color.Green.ToArgb(), ColorOf(box, 5, 3).ToArgb())
        box.Text = ""
        Application.DoEvents()
        ' The counter is zeroed after the pending paints have run, so only a repaint caused by
        ' AppendText counts.
        sidebarPaints = 0
        box.AppendText("As c" & vbLf & "Then ' d")
        Application.DoEvents()
        Assert.True(sidebarPaints > 0)
        Assert.Equal(Color.Blue.ToArgb(), ColorOf(box, 0, 2).ToArgb())
        Assert.Equal(Color.Blue.ToArgb(), ColorOf(box, 5, 4).ToArgb())
        ' In "As c", "Then ' d", "As" is at 0, "Then" starts at 5 after the line feed at 4, and
        ' the comment runs from 10 to 12.
        Assert.Equal(Color.Green.ToArgb(), ColorOf(box, 10, 3).ToArgb())
        Close(box)
    End Sub

    <Fact>
    Public Sub RecolorCodeAppliesANewKeywordListAndColours()
        Dim box As talroZa = NewBox()
        box.Text = "Loop x" & vbLf & "Next y"
        box.TextEditor_KeywordTextColor = Color.Red
        box.TextEditor_KeywordList = "Loop,Next"
        ' Text already in the box is recoloured by RecolorCode with the new list and colour:
        ' "Loop" at 0 and "Next" at 7 turn Red, and the text comes back unchanged.
        box.RecolorCode()
        Assert.Equal(Color.Red.ToArgb(), ColorOf(box, 0, 4).ToArgb())
        Assert.Equal(Color.Red.ToArgb(), ColorOf(box, 7, 4).ToArgb())
        Assert.Equal("Loop x" & vbLf & "Next y", box.Text)
        Close(box)
    End Sub

    <Fact>
    Public Sub KeywordListIsSplitByTheDelimiterSetBeforeIt()
        Dim box As talroZa = NewBox()
        ' The delimiter is set first, so "Loop;Next" splits on ";" into two keywords: "Next" at 0
        ' and "Loop" at 5.
        box.TextEditor_KeywordDelimiter = ";"
        box.TextEditor_KeywordList = "Loop;Next"
        TypeText(box, "Next Loop")
        Assert.Equal(Color.Blue.ToArgb(), ColorOf(box, 0, 4).ToArgb())
        Assert.Equal(Color.Blue.ToArgb(), ColorOf(box, 5, 4).ToArgb())
        Close(box)
    End Sub

    <Fact>
    Public Sub UndoStepsBackOnceToTheLastSnapshot()
        Dim box As talroZa = NewBox()
        TypeText(box, "ab")
        box.Undo()
        ' Any trailing line feed is trimmed before comparing, so only the restored characters
        ' count.
        Assert.Equal("a", box.Text.TrimEnd(CChar(vbLf)))
        ' A second Undo straight after the first changes nothing, so only one snapshot is kept.
        box.Undo()
        Assert.Equal("a", box.Text.TrimEnd(CChar(vbLf)))

        box.Text = "keep"
        box.SelectAll()
        ' Cut, Clear, AppendText and Paste change the text without typing, and each must be undone
        ' back to "keep".
        box.Cut()
        box.Undo()
        Assert.Equal("keep", box.Text.TrimEnd(CChar(vbLf)))
        box.Clear()
        box.Undo()
        Assert.Equal("keep", box.Text.TrimEnd(CChar(vbLf)))
        box.AppendText(" more")
        box.Undo()
        Assert.Equal("keep", box.Text.TrimEnd(CChar(vbLf)))
        Clipboard.SetText("pasted")
        box.Paste()
        box.Undo()
        Assert.Equal("keep", box.Text.TrimEnd(CChar(vbLf)))
        Close(box)
    End Sub

    <Fact>
    Public Sub CtrlZRunsTheUndoOnlyWhileColorCodeIsOn()
        Dim box As talroZa = NewBox()
        TypeText(box, "xy")
        PressKeys(box, Keys.Control Or Keys.Z)
        Assert.Equal("x", box.Text.TrimEnd(CChar(vbLf)))

        ' With TextEditor_ColorCode off, Ctrl+Z leaves "xDim" as typed and "Dim" (1 to 3) stays
        ' Black, so both the undo key and the colouring depend on that switch.
        box.TextEditor_ColorCode = False
        TypeText(box, "Dim")
        PressKeys(box, Keys.Control Or Keys.Z)
        Assert.Equal("xDim", box.Text.TrimEnd(CChar(vbLf)))
        Assert.Equal(Color.Black.ToArgb(), ColorOf(box, 1, 3).ToArgb())
        Close(box)
    End Sub
End Class
