Imports System.IO

Public Class LineTests
    <Fact>
    Public Sub LinePropertiesFollowTheCaretAndGoToLineMovesIt()
        Dim box As talroZa = NewBox()
        box.Text = "first" & vbLf & "second line" & vbLf & "third"
        ' Position 9 lies in "second line", which starts at 6 after "first" and its line feed and
        ' is 11 long. LineNumber counts from 0, so it gives 1.
        box.SelectText(9, 0)
        Assert.Equal(3, box.LineCount())
        Assert.Equal(1, box.LineNumber())
        Assert.Equal("second line", box.LineText())
        Assert.Equal(6, box.LineStartPosition())
        Assert.Equal(11, box.LineLength())

        box.GoToLine(2)
        Assert.Equal(17, box.RTF.SelectionStart)
        box.GoToLine(3, talroZa.LinePosition.LinePosition_Front)
        Assert.Equal(18, box.RTF.SelectionStart)

        box.Text = String.Join(vbLf, Enumerable.Range(1, 200).Select(Function(n) "line " & n))
        ' Going to the last of 200 lines must scroll the box so that the first visible line is
        ' past 150.
        box.GoToLine(200)
        Application.DoEvents()
        Assert.True(box.FirstVisibleLine() > 150)
        Close(box)
    End Sub

    <Fact>
    Public Sub SaveThenLoadGivesTheTextBackAndLoadingResetsUndo()
        Dim box As talroZa = NewBox()
        Dim path As String = IO.Path.GetTempFileName()
        box.Text = "Dim a" & vbLf & "' note"
        box.SaveFile(path, RichTextBoxStreamType.PlainText)
        TypeText(box, "old text")
        ' LoadFile replaces the typed "old text" with the saved lines and leaves nothing to undo,
        ' so the following Undo changes nothing.
        box.LoadFile(path, RichTextBoxStreamType.PlainText)
        ' Carriage returns and a trailing line feed are stripped, so only the lines themselves are
        ' compared.
        Assert.Equal("Dim a" & vbLf & "' note", box.Text.Replace(vbCr, "").TrimEnd(CChar(vbLf)))
        box.Undo()
        Assert.Equal("Dim a" & vbLf & "' note", box.Text.Replace(vbCr, "").TrimEnd(CChar(vbLf)))
        File.Delete(path)
        Close(box)
    End Sub

    <Fact>
    Public Sub FindReturnsTheMatchIndexAndSelectsIt()
        Dim box As talroZa = NewBox()
        box.Text = "Dim a As b" & vbLf & "dim c"
        Assert.Equal(0, box.Find("Dim"))
        ' A start of 1 skips "Dim" at 0. Without MatchCase the search finds "dim" at 11, after the
        ' line feed at 10, and selects its 3 characters.
        Assert.Equal(11, box.Find("dim", 1, RichTextBoxFinds.None))
        Assert.Equal(3, box.RTF.SelectionLength)
        ' With the search ending at 8 and MatchCase on there is no match, and Find returns -1.
        Assert.Equal(-1, box.Find("dim", 1, 8, RichTextBoxFinds.MatchCase))
        Assert.Equal(-1, box.Find("zzz", RichTextBoxFinds.None))
        Close(box)
    End Sub

    <Fact>
    Public Sub ClipboardAndSelectionMembersWorkOnTheInnerBox()
        Dim box As talroZa = NewBox()
        box.Text = "alpha beta"
        box.SelectText(6, 4)
        Assert.Equal("beta", box.SelectedText)
        box.Copy()
        ' Copy and Cut both take the selected "beta", so Paste at 0 puts "beta" before "alpha ".
        box.Cut()
        Assert.Equal("alpha ", box.Text)
        box.SelectText(0, 0)
        box.Paste()
        Assert.Equal("betaalpha ", box.Text)
        box.SelectAll()
        Assert.Equal(box.Text.Length, box.RTF.SelectionLength)
        box.SelectedText = "x"
        box.SelectAll()
        ' The selection's RTF is edited as a string and written back. SetRTF then replaces the
        ' whole content with the given RTF.
        box.SelectedRTF = box.SelectedRTF.Replace("x", "y")
        Assert.Equal("y", box.Text.TrimEnd(CChar(vbLf)))
        box.SetRTF = "{\rtf1\ansi z}"
        Assert.Equal("z", box.Text.TrimEnd(CChar(vbLf)))
        box.Clear()
        Assert.Equal("", box.Text)
        Close(box)
    End Sub
End Class
