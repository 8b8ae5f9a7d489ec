' Wraps a RichTextBox named RTF in a user control that adds a painted line-number sidebar,
' single-level undo, and colouring of keywords, quoted strings and single-line comments.
' Keystrokes pass through RTF_KeyDown, which marks edits in RTF.Modified, raises PasteFlag or
' UndoFlag and snapshots the RTF markup for undo. RTF_KeyUp then recolours the caret's line with
' ParseText, recolours a pasted range with ParsePastedText, or runs Undo. Paste, AppendText, Cut,
' Clear and Undo repeat the snapshot-and-recolour steps for calls made from code. The shared
' fields CurrentPosition and StartPosition carry caret positions between key-up events and into
' ParsePastedText, which walks the range line by line and calls ParseText on each. Text-changing
' paths invalidate Panel_LineNumbers between LockUpdate calls, and its Paint handler redraws the
' numbers from the first visible line.
Option Explicit On
Option Strict On
Imports System.Text.RegularExpressions
Imports talroZa.modRTF_Net
''' <summary>
''' Code editor control built around the RichTextBox RTF, with a line number panel on the left.
''' RTF_Temp is a hidden scratch box that holds the text being exported.
''' </summary>
Public Class talroZa

    ''' <summary>
    ''' InitializeComponent runs before the styles are set, so the designer's child controls exist
    ''' first; the styles affect this outer control, not RTF or the sidebar panel.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()

        'Set these styles to reduce flickering
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)

    End Sub

#Region "Designer Variables"
    ''' <summary>
    ''' While False, the sidebar repaint in each handler below is skipped; only the
    ''' Sidebar_ShowLineNumbers setter also hides the panel and splitter.
    ''' </summary>
    Dim m_Sidebar_ShowLineNumbers As Boolean = True
    Dim m_Sidebar_BackGroundColor As Color = Color.Gray
    Dim m_Sidebar_ForeColor As Color = Color.White
    ''' <summary>
    ''' Draws the numbers in DrawLineNumber; Sidebar_ForeColor keeps its colour equal to
    ''' m_Sidebar_ForeColor, because DrawString takes its colour from this brush, not from the
    ''' panel's ForeColor.
    ''' </summary>
    Dim m_Sidebar_Brush As SolidBrush = New SolidBrush(Color.White)
    Dim m_Sidebar_Font As Font = New Font("Verdana", 7)

    Dim m_TextEditor_NormalTextColor As Color = Color.Black
    Dim m_TextEditor_KeywordTextColor As Color = Color.Blue
    Dim m_TextEditor_CommentTextColor As Color = Color.Green
    Dim m_TextEditor_Font As Font = New Font("Verdana", 8)
    ''' <summary>
    ''' Keywords joined by m_TextEditor_KeywordDelimiter; RegexKeywordList holds the same list
    ''' joined with | for the keyword pattern.
    ''' </summary>
    Dim m_TextEditor_KeywordList As String = ""
    Dim m_TextEditor_KeywordDelimiter As String = ""
    ''' <summary>
    ''' Starts a single-line comment; an empty value turns comment colouring off in ParseText.
    ''' </summary>
    Dim m_TextEditor_CommentCharacter As String = ""
    ''' <summary>
    ''' When False, typing, pasting and RecolorCode leave colours unchanged, and Ctrl+Z no longer
    ''' reaches Undo, because RTF_KeyUp calls Undo only inside this check.
    ''' </summary>
    Dim m_TextEditor_ColorCode As Boolean = True

#End Region
#Region "Private Variables"
    ''' <summary>True under Mono, whose RichTextBox needs the workarounds marked below.</summary>
    Private Shared ReadOnly OnMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing
    ''' <summary>
    ''' The first visible line last seen by RTF_SelectionChanged, so the sidebar is repainted only
    ''' when a selection change also scrolled the view.
    ''' </summary>
    Private RTF_FirstVisibleLine As Integer
    ''' <summary>
    ''' Alternation built from the keyword list in the TextEditor_KeywordList setter; until that
    ''' setter runs it is Nothing, which leaves the keyword group in ParseText empty.
    ''' </summary>
    Private RegexKeywordList As String

    'Used to track the current position of a paste operation
    Private CurrentPosition As Integer
    ''' <summary>
    ''' StartPosition and CurrentPosition bound the range ParsePastedText recolours: RTF_KeyUp
    ''' shifts the previous caret into StartPosition and stores the new caret, while Paste and
    ''' AppendText store the caret before the insert so ParsePastedText(True) can shift it.
    ''' </summary>
    Private StartPosition As Integer

    'Used to track about the paste and undo operation
    Private PasteFlag As Boolean
    ''' <summary>
    ''' Set in RTF_KeyDown for Ctrl+V and Ctrl+Z and read in the following RTF_KeyUp; both are
    ''' cleared at the start of each key-down.
    ''' </summary>
    Private UndoFlag As Boolean

    ''' <summary>
    ''' Single-level undo: the whole RTF markup before the last edit, and the caret position at that
    ''' time. Undo sets the position to -1 once used, so a second Undo does nothing until a new
    ''' snapshot is taken.
    ''' </summary>
    Private UndoHistory As String
    Private UndoHistoryPosition As Integer
#End Region
#Region "Private Procedures"
    ''' <summary>
    ''' Re-raises RTF's event as this control's own, so handlers attached to the outer control see
    ''' keys typed in the editor; the mouse and key handlers below do the same for their events.
    ''' </summary>
    Private Sub RTF_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles RTF.PreviewKeyDown
        OnPreviewKeyDown(e)
    End Sub
#End Region
#Region "Editor Events"

    ''' <summary>
    ''' Repaints the sidebar on each vertical scroll of RTF, so the numbers follow the text.
    ''' </summary>
    Private Sub RTF_VScroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTF.VScroll

        'Scroll the LineNumber panel
        If m_Sidebar_ShowLineNumbers Then
            LockUpdate(True)
            Panel_LineNumbers.Invalidate()
            LockUpdate(False)
        End If
    End Sub

    'Used to trigger a repaint of the line number sidebar
    Private Sub RTF_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTF.SelectionChanged
        Dim VisibleLine As Integer = FirstVisibleLine()
        ' Invalidation happens only when the top line changed, for example when moving the caret
        ' past the bottom scrolled the view; caret moves among the visible lines cost no repaint.
        If RTF_FirstVisibleLine <> VisibleLine Then
            RTF_FirstVisibleLine = VisibleLine
            If m_Sidebar_ShowLineNumbers Then
                'Adjust the LineNumber panel
                LockUpdate(True)
                Panel_LineNumbers.Invalidate()
                LockUpdate(False)
            End If
        End If
    End Sub

    Private Sub RTF_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTF.Resize
        If m_Sidebar_ShowLineNumbers Then
            'Adjust the LineNumber panel
            LockUpdate(True)
            Panel_LineNumbers.Invalidate()
            LockUpdate(False)
        End If
        OnResize(e)
    End Sub

    ''' <summary>
    ''' Runs before RichTextBox applies the key, so it classifies the key and snapshots RTF.Rtf as
    ''' it stood before the edit; the edit itself and the colouring happen later, in RTF_KeyUp.
    ''' </summary>
    Private Sub RTF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RTF.KeyDown
        Dim Flag As Boolean = False

        ' Both flags start False on each key, so a flag from an earlier paste or undo does not
        ' carry over to this keystroke.
        PasteFlag = False
        UndoFlag = False

        ' With Control held, only Cut, Paste and Undo set Flag and mark the text modified; other
        ' combinations, Ctrl+A included, keep Modified as it was and take no undo snapshot.
        If e.Control Then
            'Ignore Control-Key Combinations except for Paste, Undo, Cut, and Select All
            Select Case e.KeyCode
                Case Keys.A
                    RTF.Modified = RTF.Modified
                Case Keys.X
                    RTF.Modified = True
                    Flag = True
                Case Keys.V
                    PasteFlag = True
                    RTF.Modified = True
                    Flag = True
                ' Only the flag is set here; RTF_KeyUp sees UndoFlag and calls Undo after the key
                ' has been processed.
                Case Keys.Z
                    UndoFlag = True
                    RTF.Modified = True
                    Flag = True
                    'Dont Actually Undo Here
            End Select
        Else
            ' Keys in this list leave Modified as it is; any other key, such as a letter, Delete
            ' or Return, marks the text modified so RTF_KeyUp will recolour its line.
            Select Case e.KeyCode
                Case Keys.Alt, Keys.Apps, Keys.Attn, Keys.BrowserBack, Keys.BrowserFavorites, Keys.BrowserForward, Keys.BrowserHome, Keys.BrowserRefresh, Keys.BrowserSearch, Keys.BrowserStop, Keys.Cancel, Keys.Capital, Keys.Capital, Keys.Clear, Keys.Control, Keys.ControlKey, Keys.Crsel, Keys.D0, Keys.D1, Keys.D2, Keys.D3, Keys.D4, Keys.D5, Keys.D6, Keys.D7, Keys.D8, Keys.D9, Keys.Down, Keys.End, Keys.EraseEof, Keys.Escape, Keys.Execute, Keys.Exsel, Keys.F1, Keys.F10, Keys.F11, Keys.F12, Keys.F13, Keys.F14, Keys.F15, Keys.F16, Keys.F17, Keys.F18, Keys.F19, Keys.F2, Keys.F20, Keys.F21, Keys.F22, Keys.F23, Keys.F24, Keys.F3, Keys.F4, Keys.F5, Keys.F6, Keys.F7, Keys.F8, Keys.F9, Keys.FinalMode, Keys.KanaMode, Keys.KanaMode, Keys.HanjaMode, Keys.Help, Keys.Home, Keys.IMEAccept, Keys.IMEConvert, Keys.IMEModeChange, Keys.IMENonconvert, Keys.Insert, Keys.JunjaMode, Keys.KanaMode, Keys.HanjaMode, Keys.KeyCode, Keys.LaunchApplication1, Keys.LaunchApplication2, Keys.LaunchMail, Keys.LButton, Keys.LControlKey, Keys.Left, Keys.LMenu, Keys.LShiftKey, Keys.LWin, Keys.MButton, Keys.MediaNextTrack, Keys.MediaPlayPause, Keys.MediaPreviousTrack, Keys.MediaStop, Keys.Menu, Keys.Modifiers, Keys.Next, Keys.NoName, Keys.None, Keys.NumLock, Keys.Pa1, Keys.Next, Keys.Prior, Keys.Pause, Keys.Play, Keys.Print, Keys.Snapshot, Keys.Prior, Keys.ProcessKey, Keys.RButton, Keys.RControlKey, Keys.Right, Keys.RMenu, Keys.RShiftKey, Keys.RWin, Keys.Scroll, Keys.Select, Keys.SelectMedia, Keys.Shift, Keys.ShiftKey, Keys.Snapshot, Keys.Up, Keys.VolumeDown, Keys.VolumeMute, Keys.VolumeUp, Keys.XButton1, Keys.XButton2, Keys.Zoom
                    RTF.Modified = RTF.Modified
                Case Else
                    RTF.Modified = True
            End Select

            'Save into Undo History Variable
            UndoHistory = RTF.Rtf
            UndoHistoryPosition = RTF.SelectionStart
        End If

        ' Repaints the sidebar for keys that can change the line count: Delete, Backspace, Return,
        ' and the cut, paste and undo combinations recorded in Flag.
        If m_Sidebar_ShowLineNumbers AndAlso ((e.KeyCode = Keys.Delete) Or (e.KeyCode = Keys.Back) Or (e.KeyCode = Keys.Return) Or (Flag)) Then
            'Adjust the LineNumber panel
            LockUpdate(True)
            Panel_LineNumbers.Invalidate()
            LockUpdate(False)
        End If
        OnKeyDown(e)
    End Sub

    Private Sub RTF_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RTF.KeyPress
        OnKeyPress(e)
    End Sub

    ''' <summary>
    ''' Runs after RichTextBox has applied the key, so text and caret already reflect the edit.
    ''' ParseText clears RTF.Modified, so a second key-up for the same edit, such as releasing
    ''' Control after Ctrl+V, finds nothing to recolour.
    ''' </summary>
    Private Sub RTF_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RTF.KeyUp
        ' StartPosition takes the caret recorded at the previous key-up and CurrentPosition the
        ' caret now; for a keyboard paste this pair is the range ParsePastedText(False) recolours.
        StartPosition = CurrentPosition
        CurrentPosition = RTF.SelectionStart

        'Color the text according to certain rules
        If m_TextEditor_ColorCode Then
            'If text has been modified (key presses or paste)
            If RTF.Modified Then
                'If not an Undo option
                If UndoFlag = False Then
                    'If not a paste option
                    If PasteFlag = False Then
                        'To save time, only parse the text in the current line
                        ParseText(LineText())
                        'Reset the selection start
                        RTF.SelectionStart = CurrentPosition
                        'Set the Color to Default to prevent "Color Bleeding" when setting SelectionColor
                        ' (not under Mono, whose RichTextBox then selects to the end of the text)
                        If Not OnMono Then RTF.SelectionColor = m_TextEditor_NormalTextColor
                    Else
                        'Special parsing requirements (Only parse text that is being pasted in
                        If IsPastedText() Then
                            'Parse the pasted text
                            ParsePastedText(False)
                        End If
                        'Reset pasted text flag
                        PasteFlag = False
                    End If
                Else
                    'Actually perform Undo
                    Undo()
                End If
            End If
        End If

        ' Raised after the colouring, so outside KeyUp handlers see the recoloured text.
        OnKeyUp(e)
    End Sub

    Private Sub RTF_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTF.TextChanged
        OnTextChanged(e)
    End Sub

#End Region

#Region "Line Number Side Bar"

    ''' <summary>
    ''' Each paint redraws the whole panel from FirstVisibleLine, so a change the sidebar must show
    ''' only needs an Invalidate.
    ''' </summary>
    Private Sub Panel_LineNumbers_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel_LineNumbers.Paint
        If m_Sidebar_ShowLineNumbers Then
            DrawLineNumber(e.Graphics, FirstVisibleLine())
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Focus given to the outer control is handed to RTF, so typing after focusing the control goes
    ''' to the editor.
    ''' </summary>
    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        RTF.Focus()
    End Sub

#Region "Mouse Events"

    Private Sub Panel_Frame_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_Frame.MouseEnter
        OnMouseEnter(e)
    End Sub

    Private Sub Panel_Frame_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_Frame.MouseLeave
        OnMouseLeave(e)
    End Sub

    Private Sub Panel_Frame_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel_Frame.MouseMove
        OnMouseMove(e)
    End Sub

    Private Sub Splitter_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Splitter.MouseMove
        OnMouseMove(e)
    End Sub

    Private Sub Panel_LineNumbers_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_LineNumbers.MouseEnter
        OnMouseEnter(e)
    End Sub

    Private Sub Panel_LineNumbers_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel_LineNumbers.MouseMove
        OnMouseMove(e)
    End Sub

    Private Sub Panel_LineNumbers_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_LineNumbers.MouseLeave
        OnMouseLeave(e)
    End Sub

    Private Sub RTF_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTF.MouseEnter
        OnMouseEnter(e)
    End Sub

    Private Sub RTF_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles RTF.MouseLeave
        OnMouseLeave(e)
    End Sub

    Private Sub RTF_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RTF.MouseMove
        OnMouseMove(e)
    End Sub

    Private Sub Panel_Frame_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel_Frame.MouseDown
        OnMouseDown(e)
    End Sub

    Private Sub Panel_Frame_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel_Frame.MouseUp
        OnMouseUp(e)
    End Sub

    Private Sub Panel_LineNumbers_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel_LineNumbers.MouseDown
        OnMouseDown(e)
    End Sub

    Private Sub Panel_LineNumbers_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel_LineNumbers.MouseUp
        OnMouseUp(e)
    End Sub

    Private Sub RTF_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RTF.MouseDown
        OnMouseDown(e)
    End Sub

    Private Sub RTF_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RTF.MouseUp
        OnMouseUp(e)
    End Sub

#End Region

#Region "Designer Procedures"

    'Line Numbering Side Bar Properties

    <System.ComponentModel.Category("Line Numbering Sidebar"), _
    System.ComponentModel.Description("Gets and sets the visibility of the line number sidebar.")> _
    Public Property Sidebar_ShowLineNumbers() As Boolean
        Get
            Return m_Sidebar_ShowLineNumbers
        End Get
        Set(ByVal Value As Boolean)
            ' The panel and splitter show or hide together; the paint and invalidate paths also
            ' check the field, so no numbering work runs while they are hidden.
            m_Sidebar_ShowLineNumbers = Value

            If m_Sidebar_ShowLineNumbers Then
                Panel_LineNumbers.Visible = True
                Splitter.Visible = True
            Else
                Panel_LineNumbers.Visible = False
                Splitter.Visible = False
            End If
        End Set
    End Property

    <System.ComponentModel.Category("Line Numbering Sidebar"), _
    System.ComponentModel.Description("Gets and sets the background color of the line number sidebar.")> _
    Public Property Sidebar_BackgroundColor() As Color
        Get
            Return m_Sidebar_BackGroundColor
        End Get
        Set(ByVal Value As Color)
            m_Sidebar_BackGroundColor = Value
            Panel_LineNumbers.BackColor = m_Sidebar_BackGroundColor
            ' The splitter takes the same colour, so the sidebar and its edge form one strip.
            Splitter.BackColor = m_Sidebar_BackGroundColor
        End Set
    End Property

    <System.ComponentModel.Category("Line Numbering Sidebar"), _
    System.ComponentModel.Description("Gets and sets the font color of the line number sidebar.")> _
    Public Property Sidebar_ForeColor() As Color
        Get
            Return m_Sidebar_ForeColor
        End Get
        Set(ByVal Value As Color)
            m_Sidebar_ForeColor = Value
            Panel_LineNumbers.ForeColor = m_Sidebar_ForeColor

            'Used in DrawString and must be set to draw in the correct font color.
            m_Sidebar_Brush.Color = m_Sidebar_ForeColor
        End Set
    End Property

    <System.ComponentModel.Category("Line Numbering Sidebar"), _
    System.ComponentModel.Description("Gets and sets the font of the line number sidebar.")> _
    Public Property Sidebar_Font() As Font
        Get
            Return m_Sidebar_Font
        End Get
        Set(ByVal Value As Font)
            ' The panel's Font is what DrawLineNumber draws with and uses for the row step, so
            ' changing it changes both the number size and the spacing.
            m_Sidebar_Font = Value
            Panel_LineNumbers.Font = m_Sidebar_Font
        End Set
    End Property

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''

    'Text Editor Properties
    <System.ComponentModel.Category("Text Editor"), _
    System.ComponentModel.Description("Gets and sets the font color of the text editor for regular text.")> _
    Public Property TextEditor_NormalTextColor() As Color
        Get
            Return m_TextEditor_NormalTextColor
        End Get
        Set(ByVal Value As Color)
            m_TextEditor_NormalTextColor = Value
            RTF.ForeColor = m_TextEditor_NormalTextColor
        End Set
    End Property

    <System.ComponentModel.Category("Text Editor"), _
    System.ComponentModel.Description("Gets and sets the font color of the text editor for keywords.")> _
    Public Property TextEditor_KeywordTextColor() As Color
        Get
            Return m_TextEditor_KeywordTextColor
        End Get
        Set(ByVal Value As Color)
            ' Only stored; text already coloured keeps its colour until ParseText runs on its line
            ' again or RecolorCode is called.
            m_TextEditor_KeywordTextColor = Value
        End Set
    End Property

    <System.ComponentModel.Category("Text Editor"), _
    System.ComponentModel.Description("Gets and sets the font color of the text editor for comments.")> _
    Public Property TextEditor_CommentTextColor() As Color
        Get
            Return m_TextEditor_CommentTextColor
        End Get
        Set(ByVal Value As Color)
            ' Like the keyword colour, this takes effect only on text parsed after the change.
            m_TextEditor_CommentTextColor = Value
        End Set
    End Property

    <System.ComponentModel.Category("Text Editor"), _
    System.ComponentModel.Description("Gets and sets the font of the text editor.")> _
    Public Property TextEditor_Font() As Font
        Get
            Return m_TextEditor_Font
        End Get
        Set(ByVal Value As Font)
            m_TextEditor_Font = Value
            RTF.Font = m_TextEditor_Font
        End Set
    End Property

    ''' <summary>
    ''' The menu is forwarded to RTF, so right-clicking the text shows it.
    ''' </summary>
    Public Overrides Property ContextMenu() As System.Windows.Forms.ContextMenu
        Get
            Return RTF.ContextMenu
        End Get
        Set(ByVal Value As System.Windows.Forms.ContextMenu)
            RTF.ContextMenu = Value
        End Set
    End Property

    <System.ComponentModel.Category("Appearance"), _
    System.ComponentModel.Description("Gets and sets the border style of the text editor.")> _
    Public Property BorderStyle() As BorderStyle
        Get
            Return Panel_Frame.BorderStyle
        End Get
        Set(ByVal Value As BorderStyle)
            Panel_Frame.BorderStyle = Value
        End Set
    End Property

    <System.ComponentModel.Category("Text Editor"), _
    System.ComponentModel.Description("Gets and sets the keyword list.")> _
    Public Property TextEditor_KeywordList() As String
        Get
            Return m_TextEditor_KeywordList
        End Get
        Set(ByVal Value As String)
            m_TextEditor_KeywordList = Value
            ' The delimiter is read here, so TextEditor_KeywordDelimiter must be set before this
            ' list; setting it afterwards leaves RegexKeywordList built with the old one. Example:
            ' "If,Then,Else" with delimiter "," gives "If|Then|Else". With an empty delimiter the
            ' list is used unchanged. Keywords enter the pattern as regex text, so characters such
            ' as . or + act as pattern syntax.
            RegexKeywordList = Replace(m_TextEditor_KeywordList, m_TextEditor_KeywordDelimiter, "|")
        End Set
    End Property

    <System.ComponentModel.Category("Text Editor"), _
    System.ComponentModel.Description("Gets and sets the delimiter for the keyword list.")> _
    Public Property TextEditor_KeywordDelimiter() As String
        Get
            Return m_TextEditor_KeywordDelimiter
        End Get
        Set(ByVal Value As String)
            ' Changing the delimiter does not rebuild RegexKeywordList; the HTML export receives
            ' both the list and this delimiter directly.
            m_TextEditor_KeywordDelimiter = Value
        End Set
    End Property

    <System.ComponentModel.Category("Text Editor"), _
    System.ComponentModel.Description("Gets and sets the character used signify a single line comment.")> _
    Public Property TextEditor_CommentCharacter() As String
        Get
            Return m_TextEditor_CommentCharacter
        End Get
        Set(ByVal Value As String)
            m_TextEditor_CommentCharacter = Value
        End Set
    End Property

    <System.ComponentModel.Category("Text Editor"), _
    System.ComponentModel.Description("Gets and sets the if code should be colored.")> _
    Public Property TextEditor_ColorCode() As Boolean
        Get
            Return m_TextEditor_ColorCode
        End Get
        Set(ByVal Value As Boolean)
            m_TextEditor_ColorCode = Value
        End Set
    End Property

    <System.ComponentModel.Category("Text Editor"), _
    System.ComponentModel.Description("Gets and sets if URLs should be automatically formated.")> _
    Public Property TextEditor_DetectUrls() As Boolean
        Get
            Return RTF.DetectUrls
        End Get
        Set(ByVal Value As Boolean)
            RTF.DetectUrls = Value
        End Set
    End Property

    Public Overrides Property Text() As String
        Get
            Return RTF.Text
        End Get
        Set(ByVal Value As String)
            ' The selection is dropped first: Mono's RichTextBox fails to paint when its text is
            ' replaced while a selection is set.
            RTF.SelectionLength = 0
            RTF.Text = Value
        End Set
    End Property

    Public WriteOnly Property SetRTF() As String
        Set(ByVal Value As String)
            ' Set without the selection (see Text) and without the closing \par, which Mono's
            ' RichTextBox would read as one more line.
            RTF.SelectionLength = 0
            ' Example: "{\rtf1 ... hello\par\r\n}" becomes "{\rtf1 ... hello}"; markup without a
            ' \par just before its final brace passes unchanged.
            RTF.Rtf = Regex.Replace(Value, "\\par\s*}\s*$", "}")
        End Set
    End Property

#End Region

#Region "Public"

    ''' <summary>
    ''' UndoHistory is emptied after each load, and Undo needs it non-empty, so the text from before
    ''' a load cannot be restored.
    ''' </summary>
    Public Sub LoadFile(ByVal Path As String)
        RTF.LoadFile(Path)
        'Reset the undo
        UndoHistory = vbNullString
    End Sub
    Public Sub LoadFile(ByVal Path As String, ByVal FileType As RichTextBoxStreamType)
        RTF.LoadFile(Path, FileType)
        'Reset the undo
        UndoHistory = vbNullString
    End Sub
    Public Sub LoadFile(ByVal Data As IO.Stream, ByVal FileType As RichTextBoxStreamType)
        RTF.LoadFile(Data, FileType)
        'Reset the undo
        UndoHistory = vbNullString
    End Sub

    Public Sub SaveFile(ByVal Path As String)
        RTF.SaveFile(Path)
    End Sub
    Public Sub SaveFile(ByVal Path As String, ByVal FileType As RichTextBoxStreamType)
        RTF.SaveFile(Path, FileType)
    End Sub
    Public Sub SaveFile(ByVal Data As IO.Stream, ByVal FileType As RichTextBoxStreamType)
        RTF.SaveFile(Data, FileType)
    End Sub

    ''' <summary>
    ''' Export works on RTF_Temp, filled with RTF's plain text, so the visible box keeps its content
    ''' and selection; this overload turns on header, footer and colouring.
    ''' </summary>
    Public Function ConvertToHTML() As String
        'Returns the raw HTML for the contents
        RTF_Temp.Clear()
        RTF_Temp.Text = RTF.Text
        Return modExportToHtml.GetExportCode(True, True, True, RTF_Temp, m_TextEditor_KeywordTextColor, m_TextEditor_CommentTextColor, m_TextEditor_NormalTextColor, m_TextEditor_KeywordList, m_TextEditor_KeywordDelimiter, m_TextEditor_CommentCharacter, m_TextEditor_Font)
    End Function

    Public Function ConvertToHTML(ByVal IncludeHeader As Boolean, ByVal IncludeFooter As Boolean, ByVal ColorCode As Boolean) As String
        'Returns the raw HTML for the contents
        RTF_Temp.Clear()
        RTF_Temp.Text = RTF.Text
        Return modExportToHtml.GetExportCode(IncludeHeader, IncludeFooter, ColorCode, RTF_Temp, m_TextEditor_KeywordTextColor, m_TextEditor_CommentTextColor, m_TextEditor_NormalTextColor, m_TextEditor_KeywordList, m_TextEditor_KeywordDelimiter, m_TextEditor_CommentCharacter, m_TextEditor_Font)
    End Function

    ''' <summary>
    ''' Same copy into RTF_Temp as ConvertToHTML, with colouring on; the overload that takes
    ''' ColorCode lets the caller turn it off.
    ''' </summary>
    Public Sub ExportToHtml(ByVal Path As String)
        'Exports code with no <pre> tags
        RTF_Temp.Clear()
        RTF_Temp.Text = RTF.Text
        modExportToHtml.ExportCode(Path, True, RTF_Temp, m_TextEditor_KeywordTextColor, m_TextEditor_CommentTextColor, m_TextEditor_NormalTextColor, m_TextEditor_KeywordList, m_TextEditor_KeywordDelimiter, m_TextEditor_CommentCharacter, m_TextEditor_Font)
    End Sub

    Public Sub ExportToHtml(ByVal Path As String, ByVal ColorCode As Boolean)
        'Exports code with no <pre> tags
        RTF_Temp.Clear()
        RTF_Temp.Text = RTF.Text
        modExportToHtml.ExportCode(Path, ColorCode, RTF_Temp, m_TextEditor_KeywordTextColor, m_TextEditor_CommentTextColor, m_TextEditor_NormalTextColor, m_TextEditor_KeywordList, m_TextEditor_KeywordDelimiter, m_TextEditor_CommentCharacter, m_TextEditor_Font)
    End Sub

    ''' <summary>
    ''' The snapshot and CurrentPosition are taken before inserting, so Undo can restore the
    ''' pre-paste text and ParsePastedText(True) can move the pre-paste caret into StartPosition and
    ''' the post-paste caret into CurrentPosition.
    ''' </summary>
    Public Sub Paste()
        'Save into Undo History Variable
        UndoHistory = RTF.Rtf
        UndoHistoryPosition = RTF.SelectionStart
        CurrentPosition = RTF.SelectionStart
        ' When HTML is on the clipboard, only the plain Text format is pasted; under Mono always,
        ' as its RichTextBox pastes RTF with one more line break.
        If Clipboard.GetDataObject.GetDataPresent(DataFormats.Html, False) = True Or OnMono Then
            RTF.Paste(DataFormats.GetFormat(DataFormats.Text))
        Else
            RTF.Paste()
        End If
        ' Recolouring is skipped when the clipboard holds a format IsPastedText treats as
        ' non-text, such as a bitmap or a file list.
        If m_TextEditor_ColorCode Then
            'Specially parse the text
            If IsPastedText() Then
                ParsePastedText(True)
            End If
        End If
        'Adjust the LineNumber panel
        If m_Sidebar_ShowLineNumbers Then
            LockUpdate(True)
            Panel_LineNumbers.Invalidate()
            LockUpdate(False)
        End If
        'Reset the paste flag
        PasteFlag = False
    End Sub

    ''' <summary>
    ''' Same steps as Paste(), but with the caller's clipboard format and without the HTML or Mono
    ''' switch.
    ''' </summary>
    Public Sub Paste(ByVal clipFormat As DataFormats.Format)
        UndoHistory = RTF.Rtf
        UndoHistoryPosition = RTF.SelectionStart
        CurrentPosition = RTF.SelectionStart
        RTF.Paste(clipFormat)
        If m_TextEditor_ColorCode Then
            'Specially parse the text
            If IsPastedText() Then
                ParsePastedText(True)
            End If
        End If
        'Adjust the LineNumber panel
        If m_Sidebar_ShowLineNumbers Then
            LockUpdate(True)
            Panel_LineNumbers.Invalidate()
            LockUpdate(False)
        End If
        'Reset the paste flag
        PasteFlag = False
    End Sub

    ''' <summary>
    ''' Restores the single snapshot through SetRTF, so a closing \par is dropped the same way, then
    ''' puts the caret back where it was when the snapshot was taken.
    ''' </summary>
    Public Sub Undo()
        'Actually perform the undo
        If UndoHistoryPosition <> -1 AndAlso UndoHistory <> vbNullString Then
            SetRTF = UndoHistory
            RTF.SelectionStart = UndoHistoryPosition
            'Adjust the LineNumber panel
            If m_Sidebar_ShowLineNumbers Then
                LockUpdate(True)
                Panel_LineNumbers.Invalidate()
                LockUpdate(False)
            End If
            UndoFlag = False
            ' Marks the snapshot as used; the next edit's snapshot sets a real position again.
            UndoHistoryPosition = -1
        End If
    End Sub

    Public Sub Copy()
        RTF.Copy()
    End Sub

    ''' <summary>
    ''' The snapshot is taken before cutting so Undo can restore the removed text.
    ''' </summary>
    Public Sub Cut()
        UndoHistory = RTF.Rtf
        UndoHistoryPosition = RTF.SelectionStart
        RTF.Cut()
        'Adjust the LineNumber panel
        If m_Sidebar_ShowLineNumbers Then
            LockUpdate(True)
            Panel_LineNumbers.Invalidate()
            LockUpdate(False)
        End If
    End Sub

    Public Sub SelectAll()
        RTF.SelectAll()
    End Sub

    Public Sub SelectText(ByVal start As Integer, ByVal length As Integer)
        RTF.Select(start, length)
    End Sub

    ''' <summary>
    ''' CurrentPosition is set to the old text length, the offset where the new text begins, so
    ''' ParsePastedText(True) recolours from that line to the caret's line. Example: 10 characters
    ''' plus an appended "x" and line break and "y" gives StartPosition 10. Colouring runs without
    ''' the IsPastedText check, since the text comes from the argument, not the clipboard.
    ''' </summary>
    Public Sub AppendText(ByVal text As String)
        UndoHistory = RTF.Rtf
        UndoHistoryPosition = RTF.SelectionStart
        CurrentPosition = RTF.TextLength
        RTF.AppendText(text)
        If m_TextEditor_ColorCode Then 'Specially parse the text
            ParsePastedText(True)
        End If
        'Adjust the LineNumber panel
        If m_Sidebar_ShowLineNumbers Then
            LockUpdate(True)
            Panel_LineNumbers.Invalidate()
            LockUpdate(False)
        End If
    End Sub

#End Region

#Region "RichTextBox Wrapper"

#Region "New"
    ''' <summary>
    ''' The snapshot comes first so Undo can bring back the cleared text; the selection is dropped
    ''' before clearing, as in the Text setter.
    ''' </summary>
    Public Sub Clear()
        UndoHistory = RTF.Rtf
        UndoHistoryPosition = RTF.SelectionStart
        RTF.SelectionLength = 0
        RTF.Clear()
        'Adjust the LineNumber panel
        If m_Sidebar_ShowLineNumbers Then
            LockUpdate(True)
            Panel_LineNumbers.Invalidate()
            LockUpdate(False)
        End If
    End Sub

#End Region

#Region "Find Wrapper"

#Region "new"
    ''' <summary>
    ''' Each overload returns RichTextBox.Find's index, -1 when nothing is found, and selects the
    ''' match through SelectMatch so Windows and Mono leave the same selection.
    ''' </summary>
    Public Function Find(ByVal TextToFind As String) As Integer
        Return SelectMatch(RTF.Find(TextToFind), TextToFind)
    End Function
    Public Function Find(ByVal TextToFind As String, ByVal Options As RichTextBoxFinds) As Integer
        Return SelectMatch(RTF.Find(TextToFind, Options), TextToFind)
    End Function
    Public Function Find(ByVal TextToFind As String, ByVal StartPosition As Integer, ByVal Options As RichTextBoxFinds) As Integer
        Return SelectMatch(RTF.Find(TextToFind, StartPosition, Options), TextToFind)
    End Function
    Public Function Find(ByVal TextToFind As String, ByVal StartPosition As Integer, ByVal EndPosition As Integer, ByVal Options As RichTextBoxFinds) As Integer
        Return SelectMatch(RTF.Find(TextToFind, StartPosition, EndPosition, Options), TextToFind)
    End Function

    ''' <summary>
    ''' Selects the match, as the Windows box does by itself (Mono's Find leaves the selection).
    ''' </summary>
    Private Function SelectMatch(ByVal Index As Integer, ByVal TextToFind As String) As Integer
        ' A miss (-1) leaves the current selection alone.
        If Index >= 0 Then RTF.Select(Index, TextToFind.Length)
        Return Index
    End Function
#End Region

#Region "modRTF_Net Support"
    ''' <summary>
    ''' These wrappers read the caret's line and the view from RTF through modRTF_Net and take no
    ''' state from this class.
    ''' </summary>
    Public Function FirstVisibleLine() As Integer
        Return modRTF_Net.FirstVisibleLine(RTF)
    End Function
    Public Function LineCount() As Integer
        Return modRTF_Net.LineCount(RTF)
    End Function
    Public Function LineLength() As Integer
        Return modRTF_Net.LineLength(RTF)
    End Function
    Public Function LineNumber() As Integer
        Return modRTF_Net.LineNumber(RTF)
    End Function
    Public Function LineStartPosition() As Integer
        Return modRTF_Net.LineStartPosition(RTF)
    End Function
    Public Function LineText() As String
        Return modRTF_Net.LineText(RTF)
    End Function
    ''' <summary>
    ''' GoToLine casts this enum to modRTF_Net.LinePosition by numeric value: LinePosition_End is 0
    ''' and LinePosition_Front is 1.
    ''' </summary>
    Public Enum LinePosition As Byte
        LinePosition_End
        LinePosition_Front
    End Enum
    Public Sub GoToLine(ByVal LineNumber As Integer, ByVal LinePosition As LinePosition)
        modRTF_Net.GoToLine(RTF, LineNumber, CType(LinePosition, modRTF_Net.LinePosition))
    End Sub
    ''' <summary>
    ''' Without a position, the caret goes to the end of the line.
    ''' </summary>
    Public Sub GoToLine(ByVal LineNumber As Integer)
        modRTF_Net.GoToLine(RTF, LineNumber, modRTF_Net.LinePosition.LinePosition_End)
    End Sub
#End Region

#End Region

#End Region

#Region "Public Properties"
    ''' <summary>
    ''' Recolours all lines by setting the range to run from position 1 to the end of the text and
    ''' calling ParsePastedText without updating positions; the caret's offset is restored
    ''' afterwards.
    ''' </summary>
    Public Sub RecolorCode()
        'Recolors all the text in the document (currently super slow)
        If m_TextEditor_ColorCode Then
            'Dont paint until after highlighting has been performed
            LockUpdate(True)

            Dim TempSelectionStart As Integer = RTF.SelectionStart
            ' The text length puts CurrentPosition on the last line, so ParsePastedText walks from
            ' StartPosition's line through it.
            CurrentPosition = Len(RTF.Text)
            StartPosition = 1
            ParsePastedText(False)
            RTF.SelectionStart = TempSelectionStart
            'Dont paint until after highlighting has been performed
            LockUpdate(False)
        End If
    End Sub

    ''' <summary>
    ''' Each call opens a new non-modal, topmost dialog bound to this editor; HideSelection set to
    ''' False keeps found matches highlighted while the dialog has focus.
    ''' </summary>
    Public Sub ShowFindDialog()
        Dim FindDialog As New frmFindReplace()
        RTF.HideSelection = False
        With FindDialog
            .TopMost = True
            .DialogType = frmFindReplace.DialogTypeValue.Find
            .OwnerCodeBox = Me
            .Show()
            .txtFind.Focus()
        End With
    End Sub

    ''' <summary>
    ''' Same as ShowFindDialog but in replace mode, with focus on the find-what box.
    ''' </summary>
    Public Sub ShowFindReplaceDialog()
        Dim FindDialog As New frmFindReplace()
        RTF.HideSelection = False
        With FindDialog
            .TopMost = True
            .DialogType = frmFindReplace.DialogTypeValue.Replace
            .OwnerCodeBox = Me
            .Show()
            .txtFindWhat.Focus()
        End With
    End Sub

    ''' <summary>
    ''' The setter ignores values, so the outer control keeps its font; the editor font is set
    ''' through TextEditor_Font and the sidebar font through Sidebar_Font.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Overrides Property Font() As Font
        Get
            Return MyBase.Font
        End Get
        Set(ByVal Value As Font)

        End Set
    End Property

    ''' <summary>
    ''' As with Font, assignments are dropped and the property is hidden from the designer; colours
    ''' are set through the Sidebar_ and TextEditor_ properties.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Overrides Property ForeColor() As Color
        Get
            Return MyBase.ForeColor
        End Get
        Set(ByVal Value As Color)

        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Overrides Property BackColor() As Color
        Get
            Return MyBase.BackColor
        End Get
        Set(ByVal Value As Color)

        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Overrides Property BackgroundImage() As System.Drawing.Image
        Get
            Return MyBase.BackgroundImage
        End Get
        Set(ByVal Value As System.Drawing.Image)

        End Set
    End Property

    ''' <summary>
    ''' Assigning replaces the selection in RTF without an undo snapshot or recolouring.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property SelectedText() As String
        Get
            Return RTF.SelectedText
        End Get
        Set(ByVal Value As String)
            RTF.SelectedText = Value
        End Set
    End Property

    ''' <summary>
    ''' The RTF markup of the selection; assigning inserts formatted text, also without undo or
    ''' recolouring.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property SelectedRTF() As String
        Get
            Return RTF.SelectedRtf
        End Get
        Set(ByVal Value As String)
            RTF.SelectedRtf = Value
        End Set
    End Property

#End Region

#Region "Private Procedures"

    ''' <summary>
    ''' Clears the panel and draws one number per row from the top, starting at one more than the
    ''' LineNumber passed in. Example: index 9 and a Font.Height of 12 draw 10 at Y 1, 11 at Y 14,
    ''' 12 at Y 27, and so on.
    ''' </summary>
    Private Sub DrawLineNumber(ByVal g As Graphics, ByVal LineNumber As Integer)
        Dim Y As Integer = 1

        ' Numbers stop at the line count, so an editor with fewer lines than fit leaves the rest
        ' of the panel blank.
        Dim LineCount As Integer = modRTF_Net.LineCount(RTF)
        LineNumber += 1

        g.Clear(m_Sidebar_BackGroundColor)
        Do While LineNumber <= LineCount
            g.DrawString(CStr(LineNumber), Panel_LineNumbers.Font, m_Sidebar_Brush, 3, Y)
            LineNumber += 1
            Y += Panel_LineNumbers.Font.Height + 1
            ' Stops once the next row would start within 15 pixels of the panel's bottom, keeping
            ' that margin clear.
            If Y > Panel_LineNumbers.DisplayRectangle.Height - 15 Then Exit Do
        Loop

    End Sub

    ''' <summary>
    ''' Colours one line's text over the line that holds RTF's caret. The caller must put the
    ''' caret on the same line whose text it passes in, or another line gets coloured.
    ''' </summary>
    Private Sub ParseText(ByVal Text As String)
        Dim RegexMyMatch As Match
        Dim currentChar As String = ""
        Dim x As Integer = 0
        Dim CommentStart As Integer = 0
        Dim CommentEnd As Integer = 0

        Dim QuoteFlag As Boolean = False

        'Match any word starting with a letter (used to match keyword list)
        Const strRegexExpression As String = "\b({0})\s*\b"
        Dim FinalRegexKeywordPattern As String
        ' Example: RegexKeywordList "If|Then" gives \b(If|Then)\s*\b. In "If x Then" it matches
        ' "If " with its trailing space and "Then" at the end, while "Iffy" has no match, because
        ' no word boundary follows its "If".
        FinalRegexKeywordPattern = String.Format(strRegexExpression, RegexKeywordList)

        ' The line is coloured in place, from its first character in RTF. (Copying its RTF from a
        ' scratch box over the line loses or shifts one-character colour runs in Mono's RichTextBox.)
        Dim LineStart As Integer = modRTF_Net.LineStartPosition(RTF)

        'Control repainting of the text until function has completed
        LockUpdate(True)

        ' The whole line is reset to normal colour first, so colours left over from an earlier
        ' state are cleared.
        If Text <> "" Then
            ' The select-then-SelectionColor pairs below colour RTF directly, offsetting each
            ' index in Text by LineStart. Later passes override earlier ones: keywords first, then
            ' quoted spans back to normal, then comments.
            RTF.Select(LineStart, Len(Text))
            RTF.SelectionColor = m_TextEditor_NormalTextColor
        End If

        'Keywords
        For Each RegexMyMatch In Regex.Matches(Text, FinalRegexKeywordPattern, RegexOptions.Multiline)
            RTF.Select(LineStart + RegexMyMatch.Index, RegexMyMatch.Length)
            ' An empty list matches empty words, which are left alone (Mono's box would colour
            ' from there to the end of the text).
            If RegexMyMatch.Length > 0 Then RTF.SelectionColor = m_TextEditor_KeywordTextColor
        Next

        'Matches all quotations (used to prevent splitting strings)
        For Each RegexMyMatch In Regex.Matches(Text, "\""+.*\""+", RegexOptions.Singleline)
            ' The greedy pattern spans from the first quote on the line to the last, so everything
            ' between them, keywords included, returns to normal colour; QuoteFlag records that
            ' the line holds a quote.
            RTF.Select(LineStart + RegexMyMatch.Index, RegexMyMatch.Length)
            RTF.SelectionColor = m_TextEditor_NormalTextColor
            QuoteFlag = True
        Next

        'Comments
        CommentStart = InStr(Text, m_TextEditor_CommentCharacter)
        ' An empty comment character marks no comment (InStr would find it at 1).
        If CommentStart > 0 AndAlso m_TextEditor_CommentCharacter <> "" Then
            ' Without quotes, the first occurrence of the comment string starts a comment running
            ' to the line end. Example: comment "'" in "x = 1 ' set" gives CommentStart 7 and
            ' colours 5 characters, "' set".
            If QuoteFlag = False Then 'Not within a string
                CommentEnd = Len(Text)
                RTF.Select(LineStart + (CommentStart - 1), CommentEnd - CommentStart + 1)
                RTF.SelectionColor = m_TextEditor_CommentTextColor
            Else 'Within a string
                ' With quotes present, the line is rescanned from its start, toggling QuoteFlag at
                ' each quote, so only a comment string found outside quotes starts a comment.
                QuoteFlag = False
                x = 0
                ' A multi-character comment string is matched by joining the current character
                ' with the next Len-1 characters; for a one-character string, Mid takes zero
                ' characters. Each match outside quotes colours from there to the line end, so the
                ' first such match decides the coloured span.
                For x = 1 To Len(Text)
                    currentChar = Mid(Text, x, 1)

                    ' Change the flag if a quotation mark is reached.
                    If currentChar = """" Then
                        ' Example: in s = "it's" ' note, the apostrophe inside "it's" comes while
                        ' QuoteFlag is True and is skipped; the one after the closing quote
                        ' colours "' note".
                        QuoteFlag = Not QuoteFlag
                    ElseIf currentChar & Mid(Text, x + 1, Len(m_TextEditor_CommentCharacter) - 1) = m_TextEditor_CommentCharacter Then
                        ' Check to make sure chosen comment character is not actually in a string.
                        If QuoteFlag = False Then
                            RTF.Select(LineStart + (x - 1), Len(Text) - x + 1)
                            RTF.SelectionColor = m_TextEditor_CommentTextColor
                        End If
                    End If
                Next
            End If
        End If
        ' The caret ends after the line, as after pasting the line over it.
        RTF.Select(LineStart + Len(Text), 0)

        LockUpdate(False)
        ' Modified is cleared so a later key-up for the same edit does not recolour again;
        ' RTF_KeyDown sets it anew for the next editing key.
        RTF.Modified = False
    End Sub

    ''' <summary>
    ''' Returns False when the clipboard offers any of these image, audio, file or object formats,
    ''' even alongside text; otherwise it returns True and paste recolouring runs.
    ''' </summary>
    Private Function IsPastedText() As Boolean
        If Clipboard.GetDataObject.GetDataPresent(DataFormats.Bitmap, False) Or _
            Clipboard.GetDataObject.GetDataPresent(DataFormats.Dib, False) Or _
            Clipboard.GetDataObject.GetDataPresent(DataFormats.Dif, False) Or _
            Clipboard.GetDataObject.GetDataPresent(DataFormats.EnhancedMetafile, False) Or _
            Clipboard.GetDataObject.GetDataPresent(DataFormats.FileDrop, False) Or _
            Clipboard.GetDataObject.GetDataPresent(DataFormats.MetafilePict, False) Or _
            Clipboard.GetDataObject.GetDataPresent(DataFormats.Palette, False) Or _
            Clipboard.GetDataObject.GetDataPresent(DataFormats.PenData, False) Or _
            Clipboard.GetDataObject.GetDataPresent(DataFormats.Riff, False) Or _
            Clipboard.GetDataObject.GetDataPresent(DataFormats.Serializable, False) Or _
            Clipboard.GetDataObject.GetDataPresent(DataFormats.SymbolicLink, False) Or _
            Clipboard.GetDataObject.GetDataPresent(DataFormats.Tiff, False) Or _
            Clipboard.GetDataObject.GetDataPresent(DataFormats.WaveAudio, False) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Recolours each line from the one holding StartPosition to the one holding CurrentPosition.
    ''' With UpdatePositionVariables True, the stored CurrentPosition (the caret before the insert)
    ''' becomes StartPosition and the caret now becomes CurrentPosition; with False, both are used
    ''' as the caller left them.
    ''' </summary>
    Private Sub ParsePastedText(ByVal UpdatePositionVariables As Boolean)

        Dim x As Integer
        Dim CurrentLine As Integer
        Dim StartLine As Integer

        'Control repainting of the text until function has completed
        LockUpdate(True)

        If UpdatePositionVariables Then
            StartPosition = CurrentPosition
            CurrentPosition = RTF.SelectionStart
        End If

        ' The caret is moved to each end in turn because LineNumber reads the caret's line.
        RTF.SelectionStart = StartPosition
        StartLine = LineNumber()
        RTF.SelectionStart = CurrentPosition
        CurrentLine = LineNumber()

        If CurrentLine > StartLine Then
            ' The range is inclusive: StartLine 4 and CurrentLine 6 run x = 4, 5, 6. GoToLine
            ' first places the caret on the line, so ParseText, which colours the caret's line,
            ' receives matching text and position.
            For x = StartLine To CurrentLine
                'Highlight a new line (one line at a time)
                GoToLine(x + 1, LinePosition.LinePosition_End)
                ' StartPosition is reused here for the caret on the current line; after the loop
                ' it holds the last parsed line's position, not the start of the range.
                StartPosition = RTF.SelectionStart
                ParseText(LineText())
                RTF.SelectionStart = StartPosition
                'Set the Color to Default to prevent "Color Bleeding" when setting SelectionColor
                If Not OnMono Then RTF.SelectionColor = m_TextEditor_NormalTextColor
            Next
            'Reset the selection start
            RTF.SelectionStart = CurrentPosition
        Else
            ' When the range starts and ends on one line, only that line is parsed, with the caret
            ' at CurrentPosition from the step above.
            ParseText(LineText())
            'Reset the selection start
            RTF.SelectionStart = CurrentPosition
            'Set the Color to Default to prevent "Color Bleeding" when setting SelectionColor
            If Not OnMono Then RTF.SelectionColor = m_TextEditor_NormalTextColor
        End If

        'End of Paint Lock
        LockUpdate(False)
    End Sub

#End Region

End Class
