Public Class frmFindReplace
    Friend Enum DialogTypeValue
    Find
    Replace
End Enum
''' <summary>
''' Holds a 1-based start for InStr or InStrRev, not a 0-based text box index.
''' </summary>
Private FindStartPosition As Integer
''' <summary>
''' Shared by both panels; whichever search box changed last sets it.
''' </summary>
Private SearchText As String

Private m_CodeBox As talroZa
Private m_DialogType As DialogTypeValue = DialogTypeValue.Find
    Friend Property DialogType() As DialogTypeValue
        Get
            Return Me.m_DialogType
        End Get
        Set(ByVal Value As DialogTypeValue)
            Me.m_DialogType = Value
            Me.UpdateForm()
        End Set
    End Property
    ''' <summary>
    ''' Must be set before any search, since every find and replace reads m_CodeBox. Filling the
    ''' boxes fires their TextChanged handlers, which enable Find Next and set SearchText.
    ''' </summary>
    Public WriteOnly Property OwnerCodeBox() As talroZa
        Set(ByVal Value As talroZa)
            m_CodeBox = Value
            txtFind.Text = m_CodeBox.RTF.SelectedText
            txtFindWhat.Text = m_CodeBox.RTF.SelectedText
        End Set
    End Property
    Private Sub UpdateForm()

        If Me.m_DialogType = DialogTypeValue.Find Then
            Me.Size = New Size(368, 128)
            Me.Text = " Find"
            Me.Panel_Replace.Visible = False
            Me.Panel_Find.Visible = True
        Else
            Me.Size = New Size(368, 160)
            Me.Text = " Replace"
            Me.Panel_Replace.Visible = True
            Me.Panel_Find.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' For example, a selection at index 5 gives an InStr start of 7, which is index 6, so the
    ''' selected match is passed over; a bare caret at index 5 gives 6, so a match there is found.
    ''' </summary>
    Private Sub FindTextDownward()
        'this sub assumes the selection is at the point where you want the forward search to have
        'its origin, but I dont want the search to find the same text that is currently selected
        'so I add two to the start position. one for the character one to the right and one for
        'the selected character (just one with no selection). I should see if this works in a
        'right-to-left text control though because then you would reverse your direction.. i hope
        FindStartPosition = m_CodeBox.RTF.SelectionStart + If(m_CodeBox.RTF.SelectionLength > 0, 2, 1)

        ' With a start past the text, report no match without calling InStr.
        If FindStartPosition > m_CodeBox.RTF.Text.Length Then
            MessageBox.Show("No occurances of """ & Me.SearchText & """ were found", "Finished Find" _
                            , MessageBoxButtons.OK, MessageBoxIcon.Information _
                            , MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
            Exit Sub
        End If

        Dim FoundIndex As Integer

        ' Both panels share these routines, so only the check box of the panel in use counts.
        If (chkFindMatchCase.Checked And m_DialogType = DialogTypeValue.Find) Or _
            (chkReplaceMatchCase.Checked And m_DialogType = DialogTypeValue.Replace) Then
            FoundIndex = InStr(FindStartPosition, m_CodeBox.RTF.Text, SearchText, CompareMethod.Binary)
        Else
            FoundIndex = InStr(FindStartPosition, m_CodeBox.RTF.Text, SearchText, CompareMethod.Text)
        End If

        If Not FoundIndex = 0 Then
            ' InStr is 1-based and Select is 0-based, so subtract one; FoundIndex 7 selects from
            ' index 6.
            m_CodeBox.RTF.Select(FoundIndex - 1, SearchText.Length)
        Else
            MessageBox.Show("No occurances of """ & Me.SearchText & """ were found", "Finished Find" _
                , MessageBoxButtons.OK, MessageBoxIcon.Information _
                , MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
        End If


    End Sub
    Private Sub FindTextUpward()
        'this sub assumes the selection is at the point where you want the reverse search to have
        'its origin, but I dont want the search to find the same text that is currently selected
        'so the search only takes in the characters before the selection start
        'I should see if this works in a right-to-left text control though
        'because then you would reverse your direction.. i hope
        FindStartPosition = m_CodeBox.RTF.SelectionStart

        ' InStrRev rejects a start of 0, so a selection at index 0 stops here instead.
        If FindStartPosition <= 0 Then
            MessageBox.Show("No occurances of """ & Me.SearchText & """ were found", "Finished Find" _
                            , MessageBoxButtons.OK, MessageBoxIcon.Information _
                            , MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
            Exit Sub
        End If

        Dim FoundIndex As Integer
        If (chkFindMatchCase.Checked And m_DialogType = DialogTypeValue.Find) Or _
            (chkReplaceMatchCase.Checked And m_DialogType = DialogTypeValue.Replace) Then
            ' InStrRev only returns a match lying wholly within the first FindStartPosition
            ' characters.
            FoundIndex = InStrRev(m_CodeBox.RTF.Text, SearchText, FindStartPosition, CompareMethod.Binary)
        Else
            FoundIndex = InStrRev(m_CodeBox.RTF.Text, SearchText, FindStartPosition, CompareMethod.Text)
        End If

        If Not FoundIndex = 0 Then
            m_CodeBox.RTF.Select(FoundIndex - 1, SearchText.Length)
        Else
            MessageBox.Show("No occurances of """ & Me.SearchText & """ were found", "Finished Find" _
                            , MessageBoxButtons.OK, MessageBoxIcon.Information _
                            , MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)

        End If
    End Sub
    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        If Me.optDown.Checked = True Then
            Me.FindTextDownward()
        Else
            Me.FindTextUpward()
        End If
    End Sub

    Private Sub cmdCancelFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelFind.Click
        Me.Close()
    End Sub

    Private Sub txtFind_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFind.TextChanged
        Me.cmdFind.Enabled = Me.txtFind.Text <> ""
        SearchText = Me.txtFind.Text
    End Sub

    Private Sub txtFindWhat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFindWhat.TextChanged
        Me.cmdReplaceFind.Enabled = Me.txtFindWhat.Text <> ""
        SearchText = Me.txtFindWhat.Text
    End Sub

    Private Sub cmdReplaceFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReplaceFind.Click
        If Me.optReplaceDown.Checked = True Then
            Me.FindTextDownward()
        Else
            Me.FindTextUpward()
        End If
    End Sub

    Private Sub cmdReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReplace.Click
        ' Saved because assigning SelectedText leaves the caret after the inserted text.
        Dim RecolorStartPos As Integer = m_CodeBox.RTF.SelectionStart
        ' With nothing selected this inserts at the caret.
        m_CodeBox.RTF.SelectedText = Me.txtReplace.Text
        m_CodeBox.RecolorCode()
        m_CodeBox.RTF.Select(RecolorStartPos, Me.txtReplace.Text.Length)
    End Sub

    Private Sub cmdReplaceAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReplaceAll.Click
        Dim RecolorStartPos As Integer = m_CodeBox.RTF.SelectionStart
        ' Replace All always matches case exactly, whatever chkReplaceMatchCase says. Assigning
        ' Text drops the old coloring, hence the recolor. (The selection goes first, for Mono.)
        m_CodeBox.RTF.SelectionLength = 0
        m_CodeBox.RTF.Text = Replace(m_CodeBox.RTF.Text, Me.txtFindWhat.Text, Me.txtReplace.Text, 1, -1, CompareMethod.Binary)
        m_CodeBox.RecolorCode()
        ' The old offset is restored as a number, so after replacements of another length it may
        ' sit on different text.
        m_CodeBox.RTF.SelectionStart = RecolorStartPos
End Sub

    Private Sub cmdCancelReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelReplace.Click
        Me.Close()
    End Sub

    Private Sub txtReplace_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReplace.TextChanged
        ' Replace and Replace All stay off while the replacement is empty.
        Me.cmdReplace.Enabled = Me.txtReplace.Text <> ""
        Me.cmdReplaceAll.Enabled = Me.cmdReplace.Enabled
    End Sub
#Region " Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call

    End Sub
#End Region

End Class
