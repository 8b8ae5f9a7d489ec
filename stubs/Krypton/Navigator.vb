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

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
