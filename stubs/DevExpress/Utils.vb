' Stand-in for DevExpress.Utils and DevExpress.Data: the enums and appearance objects that
' LanmeTo's designers set. They only store what is set; GridView reads a few of them.
Namespace DevExpress.Utils
    Public Enum DefaultBoolean
        [True] = 0
        [False] = 1
        [Default] = 2
    End Enum

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum FormatType
        None
        Numeric
        DateTime
        Custom
    End Enum

    Public Enum GroupStyle
        [Default]
        Standard
        Light
        Title
        Card
    End Enum

    Public Enum ToolTipAnchor
        [Default]
        BoundingRectangle
        Cursor
        [Object]
    End Enum

    Public Class KeyShortcut
        Public ReadOnly Property Key As Keys
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
    End Class

    Public Class FormatInfo
        Public Property FormatString As String = ""
        Public Property FormatType As FormatType
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
    End Class

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    Public Class AppearanceObject
        Private _foreColor As Color = Color.Empty
        ''' <summary>
        ''' Changed is raised only when ForeColor is set; DevExpress's AppearanceObject also raises
        ''' it when its other appearance settings, such as BackColor and Font, change.
        ''' </summary>
        Public Event Changed As EventHandler
        Public Property BackColor As Color
        Public Property Font As Font
        Public Property Options As New AppearanceOptions
        Public Property TextOptions As New TextOptions
        Public Property ForeColor As Color
            Get
                Return _foreColor
            End Get
            Set(value As Color)
                _foreColor = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class
End Namespace

Namespace DevExpress.Data
    Public Enum ColumnSortOrder
        None
        Ascending
        Descending
    End Enum

    Public Enum SummaryItemType
        Sum
        Min
        Max
        Count
        Average
        Custom
        None
    End Enum

    Public Enum UnboundColumnType
        Bound
        [Integer]
        [Decimal]
        [DateTime]
        [String]
        [Boolean]
        [Object]
    End Enum
End Namespace
