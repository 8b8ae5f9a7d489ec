Public Class Form1

    Private Sub NewTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        newtab()
    End Sub
    Private i As Integer = 1
    Sub newtab()
        Dim page As New ComponentFactory.Krypton.Navigator.KryptonPage
        page.Text = "New"
        Me.KryptonNavigator1.Pages.Add(page)
        Me.KryptonNavigator1.SelectedPage = page
        Dim txt As New FastColoredTextBoxNS.FastColoredTextBox
        txt.Language = FastColoredTextBoxNS.Language.HTML
        txt.Dock = DockStyle.Fill
        KryptonNavigator1.SelectedPage.Controls.Add(txt)
    End Sub
    ''' <summary>The file of the selected tab, kept with its page.</summary>
    Property file As String
        Get
            Return CStr(KryptonNavigator1.SelectedPage.Tag)
        End Get
        Set(ByVal Value As String)
            KryptonNavigator1.SelectedPage.Tag = Value
        End Set
    End Property
    Dim charCount As Integer

    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        file = ""
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call newtab()
    End Sub

    Private Sub CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CToolStripMenuItem.Click
        CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).Language = FastColoredTextBoxNS.Language.CSharp
    End Sub
    Private Sub VBNetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VBNetToolStripMenuItem.Click
        CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).Language = FastColoredTextBoxNS.Language.VB
    End Sub
    Private Sub HTMLToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HTMLToolStripMenuItem1.Click
        CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).Language = FastColoredTextBoxNS.Language.HTML
    End Sub
    Private Sub SQLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SQLToolStripMenuItem.Click
        CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).Language = FastColoredTextBoxNS.Language.SQL
    End Sub

    Private Sub PHPToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PHPToolStripMenuItem.Click
        CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).Language = FastColoredTextBoxNS.Language.PHP
    End Sub


    Private Sub FindReplaceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindReplaceToolStripMenuItem.Click
        CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).ShowReplaceDialog()
    End Sub

    Private Sub FindToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindToolStripMenuItem.Click
        CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).ShowFindDialog()
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).SelectAll()
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).Paste()
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).Copy()
    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
        CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).Cut()
    End Sub

    Private Sub RedoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RedoToolStripMenuItem.Click
        CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).Redo()
    End Sub

    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click
        CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).Undo()
    End Sub

    Private Sub ClearTextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearTextToolStripMenuItem.Click
        KryptonNavigator1.SelectedPage.Controls(0).Text = ""
    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        Call newtab()

    End Sub
    Private Sub CloseTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseTabToolStripMenuItem.Click
        If file <> "" Then SaveFileDialog1.FileName = file
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).SaveToFile(SaveFileDialog1.FileName, System.Text.Encoding.UTF8)
            KryptonNavigator1.Pages.Remove(KryptonNavigator1.SelectedPage)
        End If
        If KryptonNavigator1.Pages.Count = 0 Then newtab()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        If file <> "" Then SaveFileDialog1.FileName = file
        SaveAsToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub RunToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunToolStripMenuItem1.Click
        Run.Show()
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Call newtab()
            Dim str As New System.IO.StreamReader(OpenFileDialog1.FileName)
            CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).Text = str.ReadToEnd
            str.Close()
            file = OpenFileDialog1.FileName
            KryptonNavigator1.SelectedPage.Text = file
        End If
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).SaveToFile(SaveFileDialog1.FileName, System.Text.Encoding.UTF8)
            file = SaveFileDialog1.FileName
            KryptonNavigator1.SelectedPage.Text = file
        End If
    End Sub

    Private Sub ShowFileInExplorerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowFileInExplorerToolStripMenuItem.Click
        Process.Start("explorer.exe", "/select,""" & file & """")
    End Sub

    Private Sub RunInBrowserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunInBrowserToolStripMenuItem.Click
        Process.Start("file:///" + file)
    End Sub

    Private Sub CloseTabWithoutSavingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseTabWithoutSavingToolStripMenuItem.Click
        KryptonNavigator1.Pages.Remove(KryptonNavigator1.SelectedPage)
        If KryptonNavigator1.Pages.Count = 0 Then newtab()
    End Sub

    Private Sub ParagraphToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ParagraphToolStripMenuItem.Click
        CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).InsertText("<p></p>")
    End Sub

    Private Sub Heading1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Heading1ToolStripMenuItem.Click
        CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).InsertText("<h1></h1>")
    End Sub

    Private Sub Heading2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Heading2ToolStripMenuItem.Click
        CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).InsertText("<h2></h2>")
    End Sub

    Private Sub Heading3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Heading3ToolStripMenuItem.Click
        CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).InsertText("<h3></h3>")
    End Sub

    Private Sub UnorderedListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnorderedListToolStripMenuItem.Click
        CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).InsertText("<ul></ul>")
    End Sub

    Private Sub OrderedListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrderedListToolStripMenuItem.Click
        CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).InsertText("<ol></ol>")
    End Sub

    Private Sub ListItemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListItemToolStripMenuItem.Click
        CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).InsertText("<li></li>")
    End Sub

    Private Sub SpanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpanToolStripMenuItem.Click
        CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).InsertText("<span></span>")
    End Sub

    Private Sub DivisionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DivisionToolStripMenuItem.Click
        CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).InsertText("<div></div>")
    End Sub

    Private Sub HtmlToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HtmlToolStripMenuItem.Click
        CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).InsertText("<html></html>")
    End Sub

    Private Sub HeadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadToolStripMenuItem.Click
        CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).InsertText("<head></head>")
    End Sub

    Private Sub BodyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BodyToolStripMenuItem.Click
        CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).InsertText("<body></body>")
    End Sub

    Private Sub LinkToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkToolStripMenuItem.Click
        CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).InsertText("<a href="""">" + "</a>")
    End Sub

    Private Sub LineBreakToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LineBreakToolStripMenuItem.Click
        CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).InsertText("<br />")
    End Sub

    Private Sub CenteredToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CenteredToolStripMenuItem.Click
        CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).InsertText("<center></center>")
    End Sub

    Private Sub ImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageToolStripMenuItem.Click
        CType(KryptonNavigator1.SelectedPage.Controls(0), FastColoredTextBoxNS.FastColoredTextBox).InsertText("<img src="""" />")
    End Sub
End Class
