' Stand-in for the Krypton navigator (not the real library): a tab control whose pages show
' their Text on the tabs.
Namespace Navigator
    Public Class KryptonPage
        Inherits TabPage
    End Class

    Public Class KryptonNavigator
        Inherits TabControl
        Implements ISupportInitialize

        Public ReadOnly Property Pages() As TabPageCollection
            Get
                Return TabPages
            End Get
        End Property

        Public Property SelectedPage() As KryptonPage
            Get
                Return CType(SelectedTab, KryptonPage)
            End Get
            Set(ByVal Value As KryptonPage)
                SelectedTab = Value
            End Set
        End Property

        ''' <summary>
        ''' Mono's tab control reads its selected page on Enter, which comes while a removed page
        ''' that held the focus is still counted as selected.
        ''' </summary>
        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            If SelectedIndex < TabCount Then MyBase.OnEnter(e)
        End Sub

        ''' <summary>
        ''' Mono's tab control keeps the index when the selected page is removed, and so does not
        ''' show the page that moves into it.
        ''' </summary>
        Protected Overrides Sub OnControlRemoved(ByVal e As ControlEventArgs)
            MyBase.OnControlRemoved(e)
            If SelectedIndex < TabCount Then SelectedTab.Show()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
