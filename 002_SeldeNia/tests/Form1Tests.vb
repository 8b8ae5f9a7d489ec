Imports FastColoredTextBoxNS

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Form1Tests
    Private Shared Function StartEditor() As Form1
        Dim editor As New Form1
        editor.Show()
        Application.DoEvents()
        Return editor
    End Function

    Private Shared Function Box(ByVal editor As Form1) As FastColoredTextBox
        Return CType(editor.KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBox)
    End Function

    <Fact>
    Public Sub StartsWithOneHtmlTabAndNewTabAddsAnotherThatCloseTabRemoves()
        Dim editor As Form1 = StartEditor()
        Assert.Equal("Belvinix Programming Editor", editor.Text)
        Assert.Equal(1, editor.KryptonNavigator1.Pages.Count)
        Assert.Equal("New", editor.KryptonNavigator1.SelectedPage.Text)
        Assert.Equal(Language.HTML, Box(editor).Language)

        Box(editor).Text = "first"
        editor.NewToolStripMenuItem.PerformClick()
        Assert.Equal(2, editor.KryptonNavigator1.Pages.Count)
        Assert.Same(editor.KryptonNavigator1.Pages(1), editor.KryptonNavigator1.SelectedPage)
        Assert.Equal("", Box(editor).Text)

        editor.CloseTabWithoutSavingToolStripMenuItem.PerformClick()
        Assert.Equal(1, editor.KryptonNavigator1.Pages.Count)
        Assert.Equal("first", Box(editor).Text)
        editor.ExitToolStripMenuItem.PerformClick()
        Assert.True(editor.IsDisposed)
    End Sub

    <Fact>
    Public Sub HtmlComponentInsertsItsTagAtTheCaret()
        Dim editor As Form1 = StartEditor()
        Box(editor).Text = "ab"
        Box(editor).SelectText(1, 0)
        editor.ParagraphToolStripMenuItem.PerformClick()
        Assert.Equal("a<p></p>b", Box(editor).Text)
        editor.ImageToolStripMenuItem.PerformClick()
        Assert.Equal("a<p></p><img src="""" />b", Box(editor).Text)
        editor.Close()
    End Sub

    <Fact>
    Public Sub LanguageItemRecoloursTheTabForThatLanguage()
        Dim editor As Form1 = StartEditor()
        Box(editor).Text = "Dim body ' note"
        editor.VBNetToolStripMenuItem.PerformClick()
        Assert.Equal(Language.VB, Box(editor).Language)
        Box(editor).SelectText(0, 3)
        Assert.Equal(Color.Blue.ToArgb(), Box(editor).RTF.SelectionColor.ToArgb())
        Box(editor).SelectText(9, 6)
        Assert.Equal(Color.Green.ToArgb(), Box(editor).RTF.SelectionColor.ToArgb())
        editor.HTMLToolStripMenuItem1.PerformClick()
        Box(editor).SelectText(0, 3)
        Assert.Equal(Color.Black.ToArgb(), Box(editor).RTF.SelectionColor.ToArgb())
        Box(editor).SelectText(4, 4)
        Assert.Equal(Color.Blue.ToArgb(), Box(editor).RTF.SelectionColor.ToArgb())
        editor.Close()
    End Sub

    <Fact>
    Public Sub EditMenuClearsCopiesPastesUndoesAndRedoes()
        Dim editor As Form1 = StartEditor()
        Box(editor).Text = "abc"
        editor.SelectAllToolStripMenuItem.PerformClick()
        editor.CopyToolStripMenuItem.PerformClick()
        editor.ClearTextToolStripMenuItem.PerformClick()
        Assert.Equal("", Box(editor).Text)
        editor.PasteToolStripMenuItem.PerformClick()
        Assert.Equal("abc", Box(editor).Text)
        editor.UndoToolStripMenuItem.PerformClick()
        Assert.Equal("", Box(editor).Text.TrimEnd(CChar(vbLf)))
        editor.RedoToolStripMenuItem.PerformClick()
        Assert.Equal("abc", Box(editor).Text.TrimEnd(CChar(vbLf)))
        editor.SelectAllToolStripMenuItem.PerformClick()
        editor.CutToolStripMenuItem.PerformClick()
        Assert.Equal("", Box(editor).Text)
        editor.Close()
    End Sub

    <Fact>
    Public Sub RunWindowStartsTheTypedCommandLine()
        Dim marker As String = IO.Path.Combine(IO.Path.GetTempPath(), "run-" & Guid.NewGuid().ToString("N"))
        Dim window As New Run
        window.Show()
        Assert.False(window.cmdRun.Enabled)
        window.txtCommand.Text = "touch " & marker
        Assert.True(window.cmdRun.Enabled)
        window.cmdRun.PerformClick()
        For i As Integer = 1 To 50
            If IO.File.Exists(marker) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.True(IO.File.Exists(marker))
        Assert.True(window.IsDisposed)
        IO.File.Delete(marker)
    End Sub
End Class
