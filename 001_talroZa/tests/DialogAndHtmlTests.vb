Imports System.IO

Public Class DialogAndHtmlTests
    Private Shared Function OpenDialog() As frmFindReplace
        ' The dialog the box just opened is taken to be the last frmFindReplace among the open
        ' forms.
        Return Application.OpenForms.OfType(Of frmFindReplace)().Last()
    End Function

    <Fact>
    Public Sub FindDialogFindsDownUpAndWithMatchCase()
        Dim box As talroZa = NewBox()
        box.Text = "one Two two"
        box.SelectText(0, 0)
        box.ShowFindDialog()
        Dim dialog As frmFindReplace = OpenDialog()
        ' Find stays disabled until there is text to search for.
        Assert.False(dialog.cmdFind.Enabled)
        dialog.txtFind.Text = "two"
        Assert.True(dialog.cmdFind.Enabled)
        dialog.cmdFind.PerformClick()
        ' In "one Two two", the search from 0 without Match case finds "Two" at 4. With Match case
        ' on, only "two" at 8 matches.
        Assert.Equal(4, box.RTF.SelectionStart)
        dialog.chkFindMatchCase.Checked = True
        box.SelectText(0, 0)
        dialog.cmdFind.PerformClick()
        Assert.Equal(8, box.RTF.SelectionStart)
        dialog.chkFindMatchCase.Checked = False
        ' Searching up from the match left at 8, with Match case off, finds "Two" at 4 and selects
        ' its 3 characters.
        dialog.optUp.Checked = True
        dialog.cmdFind.PerformClick()
        Assert.Equal(4, box.RTF.SelectionStart)
        Assert.Equal(3, box.RTF.SelectionLength)
        ' A match that ends at the caret (up), or starts at it (down), is found.
        box.SelectText(11, 0)
        dialog.cmdFind.PerformClick()
        Assert.Equal(8, box.RTF.SelectionStart)
        dialog.optDown.Checked = True
        box.SelectText(4, 0)
        dialog.cmdFind.PerformClick()
        Assert.Equal(4, box.RTF.SelectionStart)
        dialog.Close()
        Close(box)
    End Sub

    <Fact>
    Public Sub ReplaceDialogReplacesOneOrAllAndRecolours()
        Dim box As talroZa = NewBox()
        box.Text = "two Two two"
        box.SelectText(0, 0)
        box.ShowFindReplaceDialog()
        Dim dialog As frmFindReplace = OpenDialog()
        dialog.txtFindWhat.Text = "Two"
        ' Replace stays disabled while the replacement text is empty, even when there is a search
        ' text.
        Assert.False(dialog.cmdReplace.Enabled)
        dialog.txtReplace.Text = "Dim"
        Assert.True(dialog.cmdReplace.Enabled)
        dialog.chkReplaceMatchCase.Checked = True
        ' ReplaceFind selects the next case-matching "Two" (at 4). Replace then swaps in "Dim",
        ' which is coloured as a keyword.
        dialog.cmdReplaceFind.PerformClick()
        dialog.cmdReplace.PerformClick()
        Assert.Equal("two Dim two", box.Text)
        Assert.Equal(Color.Blue.ToArgb(), ColorOf(box, 4, 3).ToArgb())
        dialog.txtFindWhat.Text = "two"
        dialog.txtReplace.Text = "If"
        ' Replace All with Match case still on changes both lower-case "two" and recolours the
        ' result "If Dim If", whose second "If" starts at 7.
        dialog.cmdReplaceAll.PerformClick()
        Assert.Equal("If Dim If", box.Text)
        Assert.Equal(Color.Blue.ToArgb(), ColorOf(box, 7, 2).ToArgb())
        dialog.Close()
        Close(box)
    End Sub

    <Fact>
    Public Sub HtmlExportTagsKeywordsAndCommentsAndWritesTheFile()
        Dim box As talroZa = NewBox()
        box.TextEditor_KeywordList = "As,Dim"
        box.Text = "Dim x ' c<d" & vbLf & "y As z"
        ' The full export wraps the lines in a page whose body font is TextEditor_Font's name at
        ' 8pt.
        Dim header As String = "<html><head><title>Source Code</title></head><body style=""font-family:" &
            box.TextEditor_Font.Name & "; font-size:8pt;"">"
        ' Keywords and the comment are wrapped in font tags named after their colours. The
        ' apostrophe becomes &#39; and < becomes &lt;, and each line ends with a space before its
        ' closing tag or <br>.
        Dim body As String = "<font color=""Blue"">Dim</font> x <font color=""Green"">&#39; c&lt;d </font> <br>" &
            "y <font color=""Blue"">As</font> z <br>"
        Assert.Equal(header & body & "</body></html>", box.ConvertToHTML())
        ' With all three arguments False there are no page, no font tags and no trailing spaces,
        ' and lines are joined by a bare <br>. The box text itself is left unchanged.
        Assert.Equal("Dim x &#39; c&lt;d<br>y As z", box.ConvertToHTML(False, False, False))
        Assert.Equal("Dim x ' c<d" & vbLf & "y As z", box.Text)

        Dim path As String = IO.Path.GetTempFileName()
        ' ExportToHtml writes exactly what ConvertToHTML returns with its default arguments.
        box.ExportToHtml(path)
        Assert.Equal(header & body & "</body></html>", File.ReadAllText(path))
        File.Delete(path)

        box.TextEditor_CommentCharacter = ""
        box.Text = "a < b & c ' d"
        ' With no comment marker, the third argument True leaves the apostrophe as typed and ends
        ' the line with " <br>". Set False, it escapes the apostrophe and adds no <br> after the
        ' last line.
        Assert.Equal("a &lt; b &amp; c ' d <br>", box.ConvertToHTML(False, False, True))
        Assert.Equal("a &lt; b &amp; c &#39; d", box.ConvertToHTML(False, False, False))
        Close(box)
    End Sub
End Class
