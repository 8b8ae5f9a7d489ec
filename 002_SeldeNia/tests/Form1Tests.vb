Imports FastColoredTextBoxNS

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Form1Tests
    Private Shared Function StartEditor() As Form1
        ' The editor is shown and its pending messages run before any test clicks its menus.
        Dim editor As New Form1
        editor.Show()
        Application.DoEvents()
        Return editor
    End Function

    Private Shared Function Box(ByVal editor As Form1) As FastColoredTextBox
        ' Each tab page holds its FastColoredTextBox as its first control, so the selected tab's
        ' box is Controls(0).
        Return CType(editor.KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBox)
    End Function

    ''' <summary>The file name that the last answered Save dialog proposed.</summary>
    Private Shared proposedName As String

    ''' <summary>Answers the next Save dialog as a user does: types the path and presses Save.</summary>
    Private Shared Sub AnswerSaveDialog(ByVal path As String)
        ' The Save dialog is modal, so the answer is set up before the click. A Windows Forms
        ' timer keeps ticking inside the dialog's message loop and polls every 100 ms until a form
        ' titled "Save As" is open.
        Dim poll As New Timer With {.Interval = 100}
        AddHandler poll.Tick,
            Sub(s, e)
                Dim dialog As Form = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(f) f.Text = "Save As")
                If dialog Is Nothing Then Return
                poll.Stop()
                ' The file name field is the dialog's editable drop-down combo box. Its proposed
                ' text goes to proposedName before the path is typed over it and Save is clicked.
                Dim fileName As ComboBox = dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                proposedName = fileName.Text
                fileName.Text = path
                dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
            End Sub
        poll.Start()
    End Sub

    <Fact>
    Public Sub StartsWithOneHtmlTabAndNewTabAddsAnotherThatCloseTabRemoves()
        Dim editor As Form1 = StartEditor()
        ' A new editor opens with one tab titled "New", whose box colours HTML.
        Assert.Equal("Belvinix Programming Editor", editor.Text)
        Assert.Equal(1, editor.KryptonNavigator1.Pages.Count)
        Assert.Equal("New", editor.KryptonNavigator1.SelectedPage.Text)
        Assert.Equal(Language.HTML, Box(editor).Language)

        Box(editor).Text = "first"
        ' New adds a second, empty tab and selects it.
        editor.NewToolStripMenuItem.PerformClick()
        Assert.Equal(2, editor.KryptonNavigator1.Pages.Count)
        Assert.Same(editor.KryptonNavigator1.Pages(1), editor.KryptonNavigator1.SelectedPage)
        Assert.Equal("", Box(editor).Text)

        ' Closing without saving removes the selected tab and shows the first tab's "first" again.
        editor.CloseTabWithoutSavingToolStripMenuItem.PerformClick()
        Assert.Equal(1, editor.KryptonNavigator1.Pages.Count)
        Assert.Equal("first", Box(editor).Text)
        ' Closing the last tab leaves a new one for the menus to work on.
        editor.CloseTabWithoutSavingToolStripMenuItem.PerformClick()
        Assert.Equal(1, editor.KryptonNavigator1.Pages.Count)
        Assert.Equal("", Box(editor).Text)
        ' Exit closes the form, which is then disposed.
        editor.ExitToolStripMenuItem.PerformClick()
        Assert.True(editor.IsDisposed)
    End Sub

    <Fact>
    Public Sub SaveWritesEachTabToTheFileChosenForItAndCloseTabSavesThenCloses()
        Dim editor As Form1 = StartEditor()
        ' A fresh folder under the temp path holds the four target files and is deleted with them
        ' at the end.
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Dim names() As String = {"a", "b", "c", "d"}.Select(Function(n) IO.Path.Combine(folder, n & ".html")).ToArray()
        Box(editor).Text = "first"
        AnswerSaveDialog(names(0))
        editor.SaveToolStripMenuItem.PerformClick()
        editor.NewToolStripMenuItem.PerformClick()
        Box(editor).Text = "second"
        AnswerSaveDialog(names(1))
        editor.SaveToolStripMenuItem.PerformClick()
        ' Saving the same tab again shows the dialog again, and the tab's title becomes the full
        ' path picked last, names(2).
        AnswerSaveDialog(names(2))
        editor.SaveToolStripMenuItem.PerformClick()
        Assert.Equal(names(2), editor.KryptonNavigator1.SelectedPage.Text)
        ' The first tab keeps its own file.
        editor.KryptonNavigator1.SelectedPage = CType(editor.KryptonNavigator1.Pages(0), ComponentFactory.Krypton.Navigator.KryptonPage)
        AnswerSaveDialog(names(3))
        ' Close tab saves before closing. The dialog proposes "a.html", the name the first tab was
        ' saved under, and after the save to names(3) the remaining tab is selected and shown.
        editor.CloseTabToolStripMenuItem.PerformClick()
        Assert.Equal("a.html", proposedName)
        Assert.Equal(names(2), editor.KryptonNavigator1.SelectedPage.Text)
        Assert.True(editor.KryptonNavigator1.SelectedPage.Visible)
        ' Each of the four files holds the text of the tab that was saved to it, in save order.
        Assert.Equal({"first", "second", "second", "first"}, names.Select(Function(n) IO.File.ReadAllText(n)))
        editor.Close()
        IO.Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub HtmlComponentInsertsItsTagAtTheCaret()
        Dim editor As Form1 = StartEditor()
        Box(editor).Text = "ab"
        ' With the caret at 1, between "a" and "b", each tag goes in at the caret and the caret
        ' ends after it, so the image tag follows the paragraph tag.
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
        ' Switching to VB recolours the text already in the tab: "Dim" at 0 becomes a keyword and
        ' "' note" from 9 a comment.
        editor.VBNetToolStripMenuItem.PerformClick()
        Assert.Equal(Language.VB, Box(editor).Language)
        Box(editor).SelectText(0, 3)
        Assert.Equal(Color.Blue.ToArgb(), Box(editor).RTF.SelectionColor.ToArgb())
        Box(editor).SelectText(9, 6)
        Assert.Equal(Color.Green.ToArgb(), Box(editor).RTF.SelectionColor.ToArgb())
        ' Back in HTML, "Dim" is plain text and "body" (4 to 7) is a keyword, since it is a tag
        ' name.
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
        ' Clear empties the box, but the clipboard still holds "abc" for Paste.
        editor.ClearTextToolStripMenuItem.PerformClick()
        Assert.Equal("", Box(editor).Text)
        editor.PasteToolStripMenuItem.PerformClick()
        Assert.Equal("abc", Box(editor).Text)
        ' Undo after the paste gives an empty box, and Redo brings "abc" back.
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
        ' The started program creates the marker file, so its path is unique, and the test relies
        ' on a touch command being available.
        Dim marker As String = IO.Path.Combine(IO.Path.GetTempPath(), "run-" & Guid.NewGuid().ToString("N"))
        Dim window As New Run
        window.Show()
        Assert.False(window.cmdRun.Enabled)
        window.txtCommand.Text = "touch " & marker
        Assert.True(window.cmdRun.Enabled)
        ' Run starts the command line through Shell, which does not wait for it, and closes the
        ' window. The test then polls up to 50 times, 100 ms apart, for the file.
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
