' Stand-in for FastColoredTextBox (not the real library): the project's own talroZa code box,
' with only the members the editor calls that talroZa lacks.
Public Enum Language
    CSharp
    VB
    HTML
    SQL
    PHP
End Enum

Public Class FastColoredTextBox
    Inherits talroZa.talroZa

    Private m_Language As Language
    ''' <summary>The text that the last Undo took back, for Redo.</summary>
    Private RedoHistory As String

    Public Sub New()
        RTF.BackColor = Color.White
        TextEditor_KeywordDelimiter = ","
    End Sub

    ''' <summary>Sets the keyword list and comment marker of the language and recolours the text.</summary>
    Public Property Language() As Language
        Get
            Return m_Language
        End Get
        Set(ByVal Value As Language)
            m_Language = Value
            ' Colouring here uses one keyword list and one comment marker per language, whereas
            ' the real box highlights with its own syntax rules.
            Select Case Value
                Case Language.CSharp
                    TextEditor_KeywordList = "abstract,base,bool,break,case,catch,class,const,continue,default,do,double,else,enum,false,finally,for,foreach,if,in,int,interface,internal,namespace,new,null,object,out,override,private,protected,public,readonly,ref,return,static,string,struct,switch,this,throw,true,try,using,var,virtual,void,while"
                    TextEditor_CommentCharacter = "//"
                Case Language.VB
                    TextEditor_KeywordList = "And,As,Boolean,ByVal,Case,Catch,Class,Dim,Do,Each,Else,ElseIf,End,False,For,Function,If,Imports,In,Integer,Is,Loop,Me,Module,New,Next,Not,Nothing,Or,Private,Property,Public,Return,Select,Shared,String,Sub,Then,True,Try,While,With"
                    TextEditor_CommentCharacter = "'"
                Case Language.HTML
                    TextEditor_KeywordList = "a,body,br,center,div,h1,h2,h3,head,html,img,li,link,meta,ol,p,script,span,style,table,td,title,tr,ul"
                    TextEditor_CommentCharacter = "<!--"
                Case Language.SQL
                    TextEditor_KeywordList = "AND,AS,BY,CREATE,DELETE,DROP,FROM,GROUP,INSERT,INTO,JOIN,NOT,NULL,ON,OR,ORDER,SELECT,SET,TABLE,UPDATE,VALUES,WHERE"
                    TextEditor_CommentCharacter = "--"
                Case Language.PHP
                    TextEditor_KeywordList = "array,as,break,case,class,echo,else,elseif,false,for,foreach,function,if,include,new,null,private,public,require,return,static,switch,true,while"
                    TextEditor_CommentCharacter = "//"
            End Select
            RecolorCode()
        End Set
    End Property

    ''' <summary>Text set here is coloured for the language.</summary>
    Public Overrides Property Text() As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal Value As String)
            MyBase.Text = Value
            RecolorCode()
        End Set
    End Property

    Public Sub ShowReplaceDialog()
        ShowFindReplaceDialog()
    End Sub

    Public Sub InsertText(ByVal text As String)
        RTF.SelectedText = text
        RecolorCode()
    End Sub

    Public Sub SaveToFile(ByVal path As String, ByVal encoding As System.Text.Encoding)
        IO.File.WriteAllText(path, Text, encoding)
    End Sub

    Public Shadows Sub Undo()
        Dim before As String = RTF.Rtf
        MyBase.Undo()
        If RTF.Rtf <> before Then RedoHistory = before
    End Sub

    Public Sub Redo()
        ' Only one step is kept: Redo restores, once, the state saved by the last Undo that
        ' changed the text. The real FastColoredTextBox keeps a redo stack of many steps.
        If RedoHistory Is Nothing Then Return
        SetRTF = RedoHistory
        RedoHistory = Nothing
    End Sub
End Class
