' Stand-in for DevExpress.XtraTab: a TabControl whose headers can be hidden.
Namespace DevExpress.XtraTab
    Public Enum TabHeaderLocation
        Top
        Bottom
        Left
        Right
    End Enum

    Public Enum TabOrientation
        [Default]
        Horizontal
        Vertical
    End Enum

    Public Class XtraTabPage
        Inherits TabPage
    End Class

    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize
        Private _showTabHeader As Utils.DefaultBoolean = Utils.DefaultBoolean.Default
        Public Property BorderStyle As XtraEditors.Controls.BorderStyles
        Public Property BorderStylePage As XtraEditors.Controls.BorderStyles
        ''' <summary>
        ''' Stored only; unlike XtraTabControl, the headers are never moved.
        ''' </summary>
        Public Property HeaderLocation As TabHeaderLocation
        Public Property HeaderOrientation As TabOrientation

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                SelectedTab = value
            End Set
        End Property

        ''' <summary>False hides the tab headers, so only the selected page shows.</summary>
        Public Property ShowTabHeader As Utils.DefaultBoolean
            Get
                Return _showTabHeader
            End Get
            Set(value As Utils.DefaultBoolean)
                _showTabHeader = value
                ' Only False acts; setting True or Default later leaves the headers hidden,
                ' whereas XtraTabControl shows them again.
                If value = Utils.DefaultBoolean.False Then
                    Appearance = TabAppearance.FlatButtons
                    ItemSize = New Size(0, 1)
                    SizeMode = TabSizeMode.Fixed
                End If
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
