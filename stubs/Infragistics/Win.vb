' Stands in for Infragistics (the vendor's WinForms controls): the shared Infragistics.Win types
' (Appearance, FontData, value lists, enums, layout margins, scroll bar look).
Namespace Infragistics.Win

    Public Enum DefaultableBoolean
        [Default] = 0
        [True] = 1
        [False] = 2
    End Enum

    Public Enum Alpha
        [Default] = 0
        Opaque = 1
        Transparent = 2
        UseAlphaLevel = 3
    End Enum

    Public Enum DropDownStyle
        [Default] = 0
        DropDown = 1
        DropDownList = 2
    End Enum

    Public Enum EditCheckStyle
        [Default] = 0
        CheckBox = 1
        Button = 2
    End Enum

    Public Enum GradientAlignment
        [Default] = 0
        Element = 1
    End Enum

    Public Enum GradientStyle
        [Default] = 0
        Vertical = 2
        Horizontal = 3
        ForwardDiagonal = 4
    End Enum

    ''' <summary>
    ''' Right is missing here, unlike Infragistics' HAlign, which also has Right, so ToAlignment can
    ''' get a right-hand column only from its fallback.
    ''' </summary>
    Public Enum HAlign
        [Default] = 0
        Left = 1
        Center = 2
    End Enum

    ''' <summary>
    ''' Bottom is missing here, unlike Infragistics' VAlign, which also has it, so ToAlignment can
    ''' get a bottom row only from its fallback.
    ''' </summary>
    Public Enum VAlign
        [Default] = 0
        Top = 1
        Middle = 2
    End Enum

    Public Enum HeaderStyle
        [Default] = 0
        WindowsXPCommand = 2
        XPThemed = 3
    End Enum

    Public Enum TextTrimming
        [Default] = 0
        EllipsisCharacter = 4
    End Enum

    Public Enum UIElementBorderStyle
        [Default] = 0
        Solid = 2
        Dotted = 3
    End Enum

    ''' <summary>Font settings of an Appearance; only what the program sets.</summary>
    Public Class FontData
        Private m_size As Single
        Private m_bold As DefaultableBoolean
        Friend Event Changed As EventHandler

        Public Property SizeInPoints As Single
            Get
                Return m_size
            End Get
            Set(value As Single)
                m_size = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Bold As DefaultableBoolean
            Get
                Return m_bold
            End Get
            Set(value As DefaultableBoolean)
                m_bold = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property BoldAsString As String
            Get
                Return m_bold.ToString()
            End Get
            Set(value As String)
                Bold = CType([Enum].Parse(GetType(DefaultableBoolean), value, True), DefaultableBoolean)
            End Set
        End Property

        ''' <summary>The font to use over a base font, or the base font when nothing is set.</summary>
        Friend Function Apply(baseFont As Font) As Font
            If baseFont Is Nothing OrElse (m_size <= 0 AndAlso m_bold = DefaultableBoolean.Default) Then Return baseFont
            Dim style As FontStyle = baseFont.Style
            If m_bold = DefaultableBoolean.True Then style = style Or FontStyle.Bold
            If m_bold = DefaultableBoolean.False Then style = style And Not FontStyle.Bold
            Return New Font(baseFont.FontFamily, If(m_size > 0, m_size, baseFont.SizeInPoints), style, GraphicsUnit.Point)
        End Function
    End Class

    ''' <summary>A bag of look settings; the controls apply what WinForms can show.</summary>
    Public Class Appearance
        Private m_back, m_back2, m_border, m_fore As Color
        Private m_image As Object
        Private m_hAlign As HAlign
        Private m_vAlign As VAlign
        Private WithEvents m_font As FontData
        Friend Event Changed As EventHandler

        Public Sub New()
        End Sub

        Private Sub Touch()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Private Sub m_font_Changed(sender As Object, e As EventArgs) Handles m_font.Changed
            Touch()
        End Sub

        Public Property BackColor As Color
            Get
                Return m_back
            End Get
            Set(value As Color)
                m_back = value : Touch()
            End Set
        End Property

        ''' <summary>
        ''' BackColor2 and BorderColor are stored and raise Changed, but ApplyTo sets neither of
        ''' them, so no gradient or border colour reaches a control, whereas Infragistics draws
        ''' both.
        ''' </summary>
        Public Property BackColor2 As Color
            Get
                Return m_back2
            End Get
            Set(value As Color)
                m_back2 = value : Touch()
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return m_border
            End Get
            Set(value As Color)
                m_border = value : Touch()
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return m_fore
            End Get
            Set(value As Color)
                m_fore = value : Touch()
            End Set
        End Property

        Public Property Image As Object
            Get
                Return m_image
            End Get
            Set(value As Object)
                m_image = value : Touch()
            End Set
        End Property

        Public Property TextHAlign As HAlign
            Get
                Return m_hAlign
            End Get
            Set(value As HAlign)
                m_hAlign = value : Touch()
            End Set
        End Property

        Public Property TextHAlignAsString As String
            Get
                Return m_hAlign.ToString()
            End Get
            Set(value As String)
                TextHAlign = CType([Enum].Parse(GetType(HAlign), value, True), HAlign)
            End Set
        End Property

        Public Property TextVAlign As VAlign
            Get
                Return m_vAlign
            End Get
            Set(value As VAlign)
                m_vAlign = value : Touch()
            End Set
        End Property

        ''' <summary>
        ''' These five are only stored: setting them raises no Changed and this file never reads
        ''' them, so no gradient, trimming or alpha is drawn, as it would be in Infragistics.
        ''' </summary>
        Public Property BackGradientStyle As GradientStyle
        Public Property BackGradientAlignment As GradientAlignment
        Public Property TextTrimming As TextTrimming
        Public Property ThemedElementAlpha As Alpha
        Public Property BorderAlpha As Alpha

        Public ReadOnly Property FontData As FontData
            Get
                If m_font Is Nothing Then m_font = New FontData()
                Return m_font
            End Get
        End Property

        Friend ReadOnly Property HasFont As Boolean
            Get
                Return m_font IsNot Nothing
            End Get
        End Property

        ''' <summary>
        ''' Only an Image object counts here; an image given as an index or key into an image list,
        ''' which Infragistics resolves, gives Nothing, and no picture is shown.
        ''' </summary>
        Friend ReadOnly Property Bitmap As Image
            Get
                Return TryCast(m_image, Image)
            End Get
        End Property
    End Class

    ''' <summary>Turns appearances into the nearest WinForms settings.</summary>
    Friend Module AppearanceUse

        ''' <summary>First colour that is set, walking from the most specific appearance.</summary>
        Friend Function PickColor(pick As Func(Of Appearance, Color), ParamArray apps() As Appearance) As Color
            For Each a In apps
                If a IsNot Nothing AndAlso Not pick(a).IsEmpty Then Return pick(a)
            Next
            Return Color.Empty
        End Function

        Friend Function PickH(ParamArray apps() As Appearance) As HAlign
            For Each a In apps
                If a IsNot Nothing AndAlso a.TextHAlign <> HAlign.Default Then Return a.TextHAlign
            Next
            Return HAlign.Default
        End Function

        Friend Function PickV(ParamArray apps() As Appearance) As VAlign
            For Each a In apps
                If a IsNot Nothing AndAlso a.TextVAlign <> VAlign.Default Then Return a.TextVAlign
            Next
            Return VAlign.Default
        End Function

        Friend Function ToAlignment(h As HAlign, v As VAlign, fallback As ContentAlignment) As ContentAlignment
            Dim col As Integer = If(h = HAlign.Left, 0, If(h = HAlign.Center, 1, -1))
            Dim row As Integer = If(v = VAlign.Top, 0, If(v = VAlign.Middle, 1, -1))
            Dim fb As Integer = CInt(Math.Log(CInt(fallback), 2))
            If col < 0 Then col = fb Mod 4
            If row < 0 Then row = fb \ 4
            Return CType(1 << (row * 4 + col), ContentAlignment)
        End Function

        Friend Function ToGridAlignment(h As HAlign, v As VAlign) As DataGridViewContentAlignment
            If h = HAlign.Default AndAlso v = VAlign.Default Then Return DataGridViewContentAlignment.NotSet
            Return CType(ToAlignment(h, v, ContentAlignment.MiddleLeft), DataGridViewContentAlignment)
        End Function

        ''' <summary>Applies colours, font, image and alignment to a label, button or check box.</summary>
        Friend Sub ApplyTo(c As Control, a As Appearance, baseFont As Font)
            If a Is Nothing Then Return
            If Not a.BackColor.IsEmpty Then c.BackColor = a.BackColor
            If Not a.ForeColor.IsEmpty Then c.ForeColor = a.ForeColor
            If a.HasFont Then c.Font = a.FontData.Apply(baseFont)
            Dim al = ToAlignment(a.TextHAlign, a.TextVAlign, ContentAlignment.MiddleCenter)
            If TypeOf c Is ButtonBase Then
                Dim b = DirectCast(c, ButtonBase)
                If a.Bitmap IsNot Nothing Then b.Image = a.Bitmap
                If a.TextHAlign <> HAlign.Default OrElse a.TextVAlign <> VAlign.Default Then b.TextAlign = al
            ElseIf TypeOf c Is Label Then
                Dim l = DirectCast(c, Label)
                If a.Bitmap IsNot Nothing Then l.Image = a.Bitmap
                If a.TextHAlign <> HAlign.Default OrElse a.TextVAlign <> VAlign.Default Then l.TextAlign = al
            End If
        End Sub
    End Module

    ''' <summary>One entry of a value list: a stored value and the text shown for it.</summary>
    Public Class ValueListItem
        Public Sub New()
        End Sub

        Public Sub New(dataValue As Object, displayText As String)
            Me.DataValue = dataValue
            Me.DisplayText = displayText
        End Sub

        Public Property DataValue As Object
        Public Property DisplayText As String

        Public Overrides Function ToString() As String
            Return If(DisplayText, If(DataValue Is Nothing, "", DataValue.ToString()))
        End Function
    End Class

    ''' <summary>Items of a value list or of a combo editor (then the combo's own items follow it).</summary>
    Public Class ValueListItemsCollection
        Private ReadOnly m_items As New List(Of ValueListItem)
        Friend Owner As ComboBox

        Private ReadOnly Property Bound As Boolean
            Get
                Return Owner IsNot Nothing AndAlso Owner.DataSource IsNot Nothing
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return If(Bound, Owner.Items.Count, m_items.Count)
            End Get
        End Property

        ''' <summary>
        ''' The indexer is typed Object, not ValueListItem as in Infragistics, because a combo with
        ''' a DataSource returns its own bound entries here.
        ''' </summary>
        Default Public ReadOnly Property Item(index As Integer) As Object
            Get
                Return If(Bound, Owner.Items(index), m_items(index))
            End Get
        End Property

        Public Sub Add(item As ValueListItem)
            m_items.Add(item)
            If Owner IsNot Nothing AndAlso Not Bound Then Owner.Items.Add(item)
        End Sub

        ''' <summary>Designers pass ValueListItems, or plain objects (strings) that become items.</summary>
        Public Sub AddRange(items As Object())
            For Each o In items
                Add(If(TryCast(o, ValueListItem), New ValueListItem(o, If(o Is Nothing, "", o.ToString()))))
            Next
        End Sub

        Public Sub Clear()
            m_items.Clear()
            If Owner IsNot Nothing AndAlso Not Bound Then Owner.Items.Clear()
        End Sub

        Public ReadOnly Property All As Object()
            Get
                Return m_items.ToArray()
            End Get
        End Property

        Public Sub CopyTo(array As ValueListItem(), index As Integer)
            m_items.CopyTo(array, index)
        End Sub
    End Class

    Public Class ValueList
        Public ReadOnly Property ValueListItems As New ValueListItemsCollection()
    End Class

    ''' <summary>Custom check box glyphs; the bitmap is kept, the standard box is drawn.</summary>
    Public Class CheckBoxImageGlyphInfo
        Public Sub New(glyphs As Bitmap, name As String)
            Me.Glyphs = glyphs
            Me.Name = name
        End Sub

        Public ReadOnly Property Glyphs As Bitmap
        Public ReadOnly Property Name As String
    End Class

End Namespace

Namespace Infragistics.Win.Layout

    Public Enum DefaultableFlowLayoutAlignment
        [Default] = 0
        Near = 1
        Center = 2
    End Enum

    Public Enum GridBagLayoutAllowMoving
        [Default] = 0
        AllowAll = 2
        HeadersOnly = 3
    End Enum

    Public Class Margins
        Friend Event Changed As EventHandler
        Private m_l, m_r, m_t As Integer

        Public Property Left As Integer
            Get
                Return m_l
            End Get
            Set(value As Integer)
                m_l = value : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Right As Integer
            Get
                Return m_r
            End Get
            Set(value As Integer)
                m_r = value : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Top As Integer
            Get
                Return m_t
            End Get
            Set(value As Integer)
                m_t = value : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinScrollBar

    ''' <summary>Scroll bar look of a grid; kept, the standard scroll bars are drawn.</summary>
    Public Class ScrollBarLook
        Public Property Appearance As Infragistics.Win.Appearance
        Public Property ButtonAppearance As Infragistics.Win.Appearance
    End Class

End Namespace
