' Stand-in for DevExpress.XtraEditors: forms, editors, buttons and message boxes on top of
' System.Windows.Forms. Editors keep an EditValue beside their Text; ButtonEdit shows its buttons.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    Public Enum ImageAlignToText
        None
        LeftCenter
        TopCenter
        RightCenter
        BottomCenter
    End Enum

    Public Class XtraForm
        Inherits Form
        Public ReadOnly Property IconOptions As FormIconOptions
        Public Sub New()
            IconOptions = New FormIconOptions(Me)
        End Sub
    End Class

    Public Class FormIconOptions
        Private ReadOnly Owner As Form
        Private _image As Image
        Friend Sub New(owner As Form)
            Me.Owner = owner
        End Sub
        Public Property Icon As Icon
            Get
                Return Owner.Icon
            End Get
            Set(value As Icon)
                Owner.Icon = value
            End Set
        End Property
        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                If value IsNot Nothing Then Owner.Icon = Icon.FromHandle(New Bitmap(value).GetHicon())
            End Set
        End Property
    End Class

    Public NotInheritable Class XtraMessageBox
        Private Sub New()
        End Sub
        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            ' Forwards to the WinForms MessageBox, so the box is not skinned as an XtraMessageBox
            ' is.
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function
    End Class

    Public Class ImageOptions
        Public Overridable Property Image As Image
        Public Property LargeImage As Image
    End Class

    Public Class SimpleButtonImageOptions
        Inherits ImageOptions
        Private ReadOnly Owner As ButtonBase
        Friend Sub New(owner As ButtonBase)
            Me.Owner = owner
        End Sub
        Public Property ImageToTextAlignment As ImageAlignToText
        Public Overrides Property Image As Image
            Get
                Return Owner.Image
            End Get
            Set(value As Image)
                Owner.Image = value
            End Set
        End Property
    End Class

    Public Class SimpleButton
        Inherits Button
        Public ReadOnly Property ImageOptions As SimpleButtonImageOptions
        Public Sub New()
            ImageOptions = New SimpleButtonImageOptions(Me)
        End Sub
    End Class

    Public Class LabelControl
        Inherits Label
    End Class

    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize
        ''' <summary>
        ''' CaptionImageOptions and GroupStyle are only stored, and nothing draws a caption image or
        ''' changes the frame, as DevExpress does.
        ''' </summary>
        Public Property CaptionImageOptions As New ImageOptions
        Public Property GroupStyle As Utils.GroupStyle
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A text box that keeps an EditValue beside its Text and raises EditValueChanged when either changes.</summary>
    Public Class TextEdit
        Inherits UserControl
        Protected ReadOnly Box As New TextBox With {.Dock = DockStyle.Fill}
        Private ReadOnly _properties As RepositoryItemTextEdit
        Private _editValue As Object
        Private _setting As Boolean
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            _properties = CreateProperties()
            _properties.OwnerEdit = Me
            Height = 20
            Controls.Add(Box)
            AddHandler Box.TextChanged, AddressOf BoxTextChanged
            AddHandler Box.KeyDown, Sub(s, e) OnKeyDown(e)
        End Sub

        Protected Overridable Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemTextEdit
        End Function

        Public ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return _properties
            End Get
        End Property

        Public Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(value As Object)
                _editValue = Normalize(value)
                ShowValue()
                ' Raised on every set, even with the same value, while DevExpress raises
                ' EditValueChanged only when the value changes.
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return Box.Text
            End Get
            Set(value As String)
                Box.Text = value
            End Set
        End Property

        Public Shadows Function Focus() As Boolean
            Return Box.Focus()
        End Function

        ''' <summary>Shows the current EditValue again, without raising EditValueChanged.</summary>
        Friend Sub ShowValue()
            _setting = True
            Box.Text = FormatValue(_editValue)
            _setting = False
        End Sub

        Friend Overridable Sub ApplyProperties()
            Box.ReadOnly = Properties.ReadOnly
            ' A MaxLength of 0 caps the box at 32767 characters here, while DevExpress takes 0 as
            ' no limit.
            Box.MaxLength = If(Properties.MaxLength > 0, Properties.MaxLength, 32767)
        End Sub

        Protected Overridable Function Normalize(value As Object) As Object
            Return value
        End Function

        Protected Overridable Function FormatValue(value As Object) As String
            Return If(value Is Nothing OrElse TypeOf value Is DBNull, "", value.ToString())
        End Function

        Protected Overridable Function ParseText(text As String) As Object
            Return text
        End Function

        Private Sub BoxTextChanged(sender As Object, e As EventArgs)
            If _setting Then Return
            _editValue = ParseText(Box.Text)
            OnTextChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>A TextEdit with the buttons of Properties.Buttons on its right; pressing one raises ButtonClick.</summary>
    Public Class ButtonEdit
        Inherits TextEdit
        Private ReadOnly Shown As New List(Of Button)
        Public Event ButtonClick As ButtonPressedEventHandler

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemButtonEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemButtonEdit)
            End Get
        End Property

        Friend Sub ShowButtons()
            For Each b In Shown
                Controls.Remove(b)
                b.Dispose()
            Next
            Shown.Clear()
            For Each eb In Properties.Buttons
                If Not eb.Visible Then Continue For
                ' Every button docks right with a fixed width of 22 and a text glyph. The width,
                ' IsLeft and image arguments of EditorButton are ignored, unlike DevExpress.
                Dim b As New Button With {.Dock = DockStyle.Right, .Width = 22, .Text = eb.Glyph, .Tag = eb}
                AddHandler b.Click, Sub(s, e) OnButtonClick(DirectCast(DirectCast(s, Button).Tag, EditorButton))
                Shown.Add(b)
                Controls.Add(b)
            Next
        End Sub

        Protected Overridable Sub OnButtonClick(button As EditorButton)
            RaiseEvent ButtonClick(Me, New ButtonPressedEventArgs(button))
        End Sub
    End Class

    ''' <summary>A ButtonEdit whose EditValue is a Date or Nothing.</summary>
    Public Class DateEdit
        Inherits ButtonEdit

        ''' <summary>
        ''' No calendar opens here: the button only raises ButtonClick, while a DevExpress DateEdit
        ''' drops down a calendar.
        ''' </summary>
        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemDateEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemDateEdit)
            End Get
        End Property

        Protected Overrides Function Normalize(value As Object) As Object
            If value Is Nothing OrElse TypeOf value Is DBNull OrElse value.ToString().Trim() = "" Then Return Nothing
            Return CDate(value)
        End Function

        Protected Overrides Function ParseText(text As String) As Object
            Dim d As Date
            If Date.TryParse(text, d) Then Return d
            Return Nothing
        End Function
    End Class

    ''' <summary>
    ''' Shows the DisplayMember of the Properties.DataSource row whose ValueMember equals EditValue;
    ''' its button lists the rows and a pick sets EditValue.
    ''' </summary>
    Public Class LookUpEdit
        Inherits ButtonEdit

        Public Sub New()
            Box.ReadOnly = True
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemLookUpEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemLookUpEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemLookUpEdit)
            End Get
        End Property

        ''' <summary>
        ''' Left empty, so ReadOnly and MaxLength never reach the box. It stays read-only, and its
        ''' button still opens the list when ReadOnly is True, unlike DevExpress.
        ''' </summary>
        Friend Overrides Sub ApplyProperties()
        End Sub

        Protected Overrides Function FormatValue(value As Object) As String
            For Each row In Properties.Rows()
                If value IsNot Nothing AndAlso CStr(row(Properties.ValueMember)) = CStr(value) Then Return CStr(row(Properties.DisplayMember))
            Next
            Return If(Properties.NullText, "")
        End Function

        Protected Overrides Function ParseText(text As String) As Object
            Return EditValue
        End Function

        Protected Overrides Sub OnButtonClick(button As EditorButton)
            ' A context menu of DisplayMember texts stands in for the popup grid, so the Columns
            ' set in Properties are never shown.
            Dim menu As New ContextMenuStrip
            For Each row In Properties.Rows()
                Dim value = row(Properties.ValueMember)
                menu.Items.Add(CStr(row(Properties.DisplayMember)), Nothing, Sub(s, e) EditValue = value)
            Next
            menu.Show(Me, New Point(0, Height))
            MyBase.OnButtonClick(button)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum ButtonPredefines
        Ellipsis
        Delete
        Glyph
        Combo
        DropDown
        OK
        Plus
        Minus
        Search
        Clear
    End Enum

    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
        Flat
        HotFlat
        UltraFlat
        Style3D
        Office2003
    End Enum

    Public Enum StyleIndeterminate
        Unchecked
        Grayed
        Inactive
    End Enum

    Public Class EditorButtonImageOptions
        Inherits ImageOptions
    End Class

    Public Class EditorButton
        Private _kind As ButtonPredefines
        Friend Owner As EditorButtonCollection
        Public Property Caption As String = ""
        Public Property Visible As Boolean = True
        Public Property Enabled As Boolean = True
        Public Property Tag As Object

        Public Sub New(kind As ButtonPredefines)
            _kind = kind
        End Sub

        ''' <summary>
        ''' Only kind, caption, enabled, visible and tag are kept. Enabled is stored, but the shown
        ''' button is never disabled, unlike DevExpress.
        ''' </summary>
        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean, imageOptions As EditorButtonImageOptions, shortcut As Utils.KeyShortcut, appearance As Utils.AppearanceObject, appearanceHovered As Utils.AppearanceObject, appearancePressed As Utils.AppearanceObject, appearanceDisabled As Utils.AppearanceObject, toolTip As String, tag As Object, superTip As Object, toolTipAnchor As Utils.ToolTipAnchor)
            _kind = kind
            Me.Caption = caption
            Me.Enabled = enabled
            Me.Visible = visible
            Me.Tag = tag
        End Sub

        Public Property Kind As ButtonPredefines
            Get
                Return _kind
            End Get
            Set(value As ButtonPredefines)
                _kind = value
                If Owner IsNot Nothing Then Owner.Changed()
            End Set
        End Property

        Friend ReadOnly Property Glyph As String
            Get
                If Caption <> "" Then Return Caption
                Select Case _kind
                    Case ButtonPredefines.Delete, ButtonPredefines.Clear : Return "X"
                    Case ButtonPredefines.Combo, ButtonPredefines.DropDown : Return "v"
                    Case Else : Return "..."
                End Select
            End Get
        End Property
    End Class

    Public Class EditorButtonCollection
        Inherits ObjectModel.Collection(Of EditorButton)
        Friend Owner As Repository.RepositoryItemButtonEdit

        Public Sub AddRange(buttons As EditorButton())
            For Each b In buttons
                Add(b)
            Next
        End Sub

        Friend Sub Changed()
            Owner?.ButtonsChanged()
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As EditorButton)
            item.Owner = Me
            MyBase.InsertItem(index, item)
            Changed()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Changed()
        End Sub
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button As EditorButton
        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub
    End Class

    Public Delegate Sub ButtonPressedEventHandler(sender As Object, e As ButtonPressedEventArgs)

    Public Class LookUpColumnInfo
        Public Property FieldName As String
        Public Property Caption As String
        Public Sub New(fieldName As String, caption As String)
            Me.FieldName = fieldName
            Me.Caption = caption
        End Sub
        Public Sub New(fieldName As String, caption As String, width As Integer, formatType As Utils.FormatType, formatString As String, visible As Boolean, alignment As Utils.HorzAlignment, sortOrder As Data.ColumnSortOrder, allowSort As Utils.DefaultBoolean)
            Me.New(fieldName, caption)
        End Sub
    End Class

    Public Class LookUpColumnInfoCollection
        Inherits List(Of LookUpColumnInfo)
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    Public Class RepositoryItem
        Implements ISupportInitialize
        Friend OwnerEdit As TextEdit
        Public Property Name As String
        Public Property AutoHeight As Boolean = True
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Public Property NullStyle As Controls.StyleIndeterminate
        Public Property NullText As String
    End Class

    Public Class MaskProperties
        Public Property EditMask As String
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Private _readOnly As Boolean
        Private _maxLength As Integer
        ''' <summary>
        ''' Mask, DisplayFormat, EditFormat and AppearanceReadOnly are only stored, so no mask or
        ''' format is applied to the text, unlike DevExpress.
        ''' </summary>
        Public Property AppearanceReadOnly As New Utils.AppearanceObject
        Public Property Mask As New MaskProperties
        Public Property DisplayFormat As New Utils.FormatInfo
        Public Property EditFormat As New Utils.FormatInfo

        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value
                OwnerEdit?.ApplyProperties()
            End Set
        End Property

        Public Property MaxLength As Integer
            Get
                Return _maxLength
            End Get
            Set(value As Integer)
                _maxLength = value
                OwnerEdit?.ApplyProperties()
            End Set
        End Property
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Public ReadOnly Property Buttons As New Controls.EditorButtonCollection With {.Owner = Me}

        Friend Sub ButtonsChanged()
            TryCast(OwnerEdit, ButtonEdit)?.ShowButtons()
        End Sub
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemButtonEdit
        Public ReadOnly Property CalendarTimeProperties As New RepositoryItemButtonEdit
    End Class

    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemButtonEdit
        Private _dataSource As Object
        Private _displayMember As String = ""
        Private _valueMember As String = ""
        Public Property NullText As String = ""
        Public Property PopupSizeable As Boolean
        Public ReadOnly Property Columns As New Controls.LookUpColumnInfoCollection

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                OwnerEdit?.ShowValue()
            End Set
        End Property

        Public Property DisplayMember As String
            Get
                Return _displayMember
            End Get
            Set(value As String)
                _displayMember = value
                OwnerEdit?.ShowValue()
            End Set
        End Property

        Public Property ValueMember As String
            Get
                Return _valueMember
            End Get
            Set(value As String)
                _valueMember = value
                OwnerEdit?.ShowValue()
            End Set
        End Property

        ''' <summary>The rows of a DataTable or DataView source, once both members are set.</summary>
        Friend Iterator Function Rows() As IEnumerable(Of DataRowView)
            Dim view As DataView = Exporter.AsView(_dataSource)
            If view Is Nothing OrElse _displayMember = "" OrElse _valueMember = "" Then Return
            For Each row As DataRowView In view
                Yield row
            Next
        End Function
    End Class
End Namespace
