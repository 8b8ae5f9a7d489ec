''' <summary>
''' Short example host for the talroZa code box: a form with the box docked, set up for VB code.
''' </summary>
Public Class ExampleForm
    Inherits Form

    Private ReadOnly CodeBox As New talroZa.talroZa

    Public Sub New()
        Text = "talroZa example"
        ClientSize = New Size(640, 400)
        With CodeBox
            .Dock = DockStyle.Fill
            .TextEditor_NormalTextColor = Color.White
            .TextEditor_KeywordTextColor = Color.DeepSkyBlue
            .TextEditor_KeywordDelimiter = ","
            .TextEditor_KeywordList = "Dim,As,If,Then,Else,End,Sub,Function,Return,Integer,String"
            .TextEditor_CommentCharacter = "'"
        End With
        Controls.Add(CodeBox)
    End Sub

    <STAThread()>
    Public Shared Sub Main()
        Application.Run(New ExampleForm)
    End Sub
End Class
