' Stand-in for DevExpress.XtraBars: BarManager shows each visible Bar as a ToolStrip on its form,
' with a button for each linked item; a click raises that item's ItemClick.
Namespace DevExpress.XtraBars
    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
        Standalone
    End Enum

    Public Enum BarCanDockStyle
        Floating = 1
        Left = 2
        Top = 4
        Right = 8
        Bottom = 16
        Standalone = 32
        All = 63
    End Enum

    Public Enum BarAutoPopupMode
        [Default]
        All
        OnlyMenu
        None
    End Enum

    Public Enum BarItemPaintStyle
        Standard
        Caption
        CaptionInMenu
        CaptionGlyph
    End Enum

    Public Enum BarLinkUserDefines
        None = 0
        PaintStyle = 1
    End Enum

    Public Class BarShortcut
        Public ReadOnly Property Key As Keys
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
    End Class

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As BarItem
        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
    End Class

    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)

    Public Class BarItemImageOptions
        Public Property Image As Image
        Public Property LargeImage As Image
    End Class

    Public Class BarItem
        Inherits Component
        Public Property Caption As String = ""
        Public Property Id As Integer
        Public Property Name As String
        ''' <summary>
        ''' The stub stores ItemShortcut but never binds the key, so a shortcut does not raise
        ''' ItemClick here, unlike DevExpress.
        ''' </summary>
        Public Property ItemShortcut As BarShortcut
        Public ReadOnly Property ImageOptions As New BarItemImageOptions
        Public Event ItemClick As ItemClickEventHandler

        Public Sub PerformClick()
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me))
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    Public Class LinkPersistInfo
        Public ReadOnly Property Item As BarItem
        ''' <summary>
        ''' Both constructors keep only the item and ignore the paint style, group break, visibility
        ''' and width arguments, which DevExpress applies to the link.
        ''' </summary>
        Public Sub New(userDefine As BarLinkUserDefines, item As BarItem, paintStyle As BarItemPaintStyle)
            Me.Item = item
        End Sub
        Public Sub New(userDefine As BarLinkUserDefines, item As BarItem, keyTip As String, beginGroup As Boolean, visible As Boolean, mostRecentlyUsed As Boolean, width As Integer, imageIndex As Object, paintStyle As BarItemPaintStyle)
            Me.Item = item
        End Sub
    End Class

    Public Class BarOptions
        Public Property AllowQuickCustomization As Boolean = True
        Public Property AutoPopupMode As BarAutoPopupMode
        Public Property DrawBorder As Boolean = True
        Public Property DrawDragBorder As Boolean = True
        Public Property RotateWhenVertical As Boolean = True
        Public Property UseWholeRow As Boolean
    End Class

    Public Class Bar
        Public Property BarName As String
        Public Property Text As String
        Public Property CanDockStyle As BarCanDockStyle = BarCanDockStyle.All
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle = BarDockStyle.Top
        Public Property HideWhenMerging As Utils.DefaultBoolean
        Public Property Visible As Boolean = True
        Public ReadOnly Property OptionsBar As New BarOptions
        Public ReadOnly Property LinksPersistInfo As New LinkPersistInfoCollection
    End Class

    Public Class LinkPersistInfoCollection
        Inherits List(Of LinkPersistInfo)
    End Class

    Public Class BarCollection
        Inherits List(Of Bar)
    End Class

    Public Class BarItemCollection
        Inherits List(Of BarItem)
    End Class

    Public Class BarDockControl
        Inherits Panel
        Public Property Manager As BarManager
    End Class

    Public Class FormAssistant
        Inherits Component
    End Class

    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize
        Public ReadOnly Property Bars As New BarCollection
        Public ReadOnly Property Items As New BarItemCollection
        Public ReadOnly Property DockControls As New List(Of BarDockControl)
        Public Property Form As Control
        Public Property MaxItemId As Integer
        Public Property StatusBar As Bar
        Public Property MainMenu As Bar

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>Puts a ToolStrip for each visible bar on the form.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If Form Is Nothing Then Return
            For Each bar In Bars
                If Not bar.Visible Then Continue For
                ' Any dock style other than Bottom, Left and Right included, puts the strip at the
                ' top here, while DevExpress docks the bar on the side named.
                Dim strip As New ToolStrip With {.Text = bar.Text, .GripStyle = ToolStripGripStyle.Hidden,
                    .Dock = If(bar.DockStyle = BarDockStyle.Bottom, DockStyle.Bottom, DockStyle.Top)}
                For Each link In bar.LinksPersistInfo
                    Dim item = link.Item
                    Dim button As New ToolStripButton(item.Caption, item.ImageOptions.Image, Sub(s, e) item.PerformClick()) With {
                        .DisplayStyle = ToolStripItemDisplayStyle.ImageAndText, .Name = item.Name}
                    strip.Items.Add(button)
                Next
                Form.Controls.Add(strip)
            Next
        End Sub
    End Class
End Namespace
