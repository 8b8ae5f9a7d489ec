Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Puts the code box on a shown form, as a host program does, and drives its inner box.
''' </summary>
Friend Module Host
    ''' <summary>
    ''' The keywords are Dim, As, If and Then, split on ",", with the given comment marker. The form
    ''' is shown and pending messages run, so the box has its handle before a test drives it.
    ''' </summary>
    Friend Function NewBox(Optional ByVal comment As String = "'") As talroZa
        Dim form As New Form
        Dim box As New talroZa
        box.Dock = DockStyle.Fill
        box.TextEditor_KeywordDelimiter = ","
        box.TextEditor_KeywordList = "Dim,As,If,Then"
        box.TextEditor_CommentCharacter = comment
        form.Controls.Add(box)
        form.Show()
        Application.DoEvents()
        Return box
    End Function

    Private Sub Raise(ByVal box As talroZa, ByVal name As String, ByVal e As KeyEventArgs)
        ' OnKeyDown and OnKeyUp are protected members of Control, so reflection calls them on the
        ' inner RTF box, which raises the same events a real key press does.
        GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box.RTF, {e})
    End Sub

    ''' <summary>Each character goes through KeyDown, the box's own insert and KeyUp.</summary>
    Friend Sub TypeText(ByVal box As talroZa, ByVal text As String)
        For Each c As Char In text
            ' A line feed is sent as Return and every other character as A. The character itself
            ' goes in through SelectedText, between the two events.
            Dim e As New KeyEventArgs(If(c = vbLf, Keys.Return, Keys.A))
            Raise(box, "OnKeyDown", e)
            box.RTF.SelectedText = c
            Raise(box, "OnKeyUp", e)
            Application.DoEvents()
        Next
    End Sub

    Friend Sub PressKeys(ByVal box As talroZa, ByVal keyData As Keys)
        Raise(box, "OnKeyDown", New KeyEventArgs(keyData))
        Raise(box, "OnKeyUp", New KeyEventArgs(keyData))
    End Sub

    Friend Function ColorOf(ByVal box As talroZa, ByVal start As Integer, ByVal length As Integer) As Color
        box.RTF.Select(start, length)
        Return box.RTF.SelectionColor
    End Function

    Friend Sub Close(ByVal box As talroZa)
        box.FindForm().Close()
    End Sub
End Module
