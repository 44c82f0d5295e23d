' Stands in for Infragistics (the vendor's WinForms controls): UltraWinEditors (check and combo
' editors), UltraWinProgressBar and UltraWinDataSource over standard WinForms and ADO.NET.
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinEditors

    ''' <summary>A CheckBox: Appearance (and CheckedAppearance while checked) applied, Style Button
    ''' shows a toggle button, UseFlatMode a flat look.</summary>
    Public Class UltraCheckEditor
        Inherits CheckBox
        Implements ISupportInitialize

        Private WithEvents m_app As Appearance
        Private WithEvents m_checkedApp As Appearance
        Private m_style As EditCheckStyle
        Private m_flat As DefaultableBoolean
        Private m_applying As Boolean

        Public Shadows Property Appearance As Appearance
            Get
                If m_app Is Nothing Then m_app = New Appearance()
                Return m_app
            End Get
            Set(value As Appearance)
                m_app = value : ApplyLook()
            End Set
        End Property

        Public Property CheckedAppearance As Appearance
            Get
                If m_checkedApp Is Nothing Then m_checkedApp = New Appearance()
                Return m_checkedApp
            End Get
            Set(value As Appearance)
                m_checkedApp = value : ApplyLook()
            End Set
        End Property

        Public Property Style As EditCheckStyle
            Get
                Return m_style
            End Get
            Set(value As EditCheckStyle)
                m_style = value
                MyBase.Appearance = If(value = EditCheckStyle.Button, System.Windows.Forms.Appearance.Button, System.Windows.Forms.Appearance.Normal)
            End Set
        End Property

        Public Property UseFlatMode As DefaultableBoolean
            Get
                Return m_flat
            End Get
            Set(value As DefaultableBoolean)
                m_flat = value
                FlatStyle = If(value = DefaultableBoolean.True, FlatStyle.Flat, FlatStyle.Standard)
            End Set
        End Property

        ''' <summary>Custom glyph images; kept, the standard check box is drawn.</summary>
        Public Property GlyphInfo As CheckBoxImageGlyphInfo

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            ApplyLook()
            MyBase.OnCheckedChanged(e)
        End Sub

        Private Sub ApplyLook() Handles m_app.Changed, m_checkedApp.Changed
            m_applying = True
            ResetBackColor()
            ResetForeColor()
            ApplyTo(Me, m_app, Font)
            If Checked Then ApplyTo(Me, m_checkedApp, Font)
            m_applying = False
        End Sub

        ''' <summary>A font set after the appearance keeps the appearance's size and weight.</summary>
        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            If Not m_applying AndAlso m_app IsNot Nothing AndAlso m_app.HasFont Then ApplyLook()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A ComboBox whose Items are value list items (shown by DisplayText); it can also be
    ''' bound through DataSource/DisplayMember/ValueMember. SelectionChanged follows the selection.</summary>
    Public Class UltraComboEditor
        Inherits ComboBox
        Implements ISupportInitialize

        Private ReadOnly m_items As New ValueListItemsCollection()

        Public Event SelectionChanged As EventHandler

        Public Sub New()
            m_items.Owner = Me
        End Sub

        Public Shadows ReadOnly Property Items As ValueListItemsCollection
            Get
                Return m_items
            End Get
        End Property

        Public Shadows Property DropDownStyle As Infragistics.Win.DropDownStyle
            Get
                Return If(MyBase.DropDownStyle = ComboBoxStyle.DropDownList, Infragistics.Win.DropDownStyle.DropDownList, Infragistics.Win.DropDownStyle.DropDown)
            End Get
            Set(value As Infragistics.Win.DropDownStyle)
                MyBase.DropDownStyle = If(value = Infragistics.Win.DropDownStyle.DropDownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
            End Set
        End Property

        ''' <summary>Look of the drop-down list items; kept (a ComboBox draws its list with its own font).</summary>
        Public Property ItemAppearance As New Appearance()

        Public Property DropDownListWidth As Integer
            Get
                Return DropDownWidth
            End Get
            Set(value As Integer)
                ' A width of zero or less is ignored here and the list keeps its last width. In
                ' Infragistics, 0 makes the list as wide as the control and -1 sizes it to fit its
                ' items.
                If value > 0 Then DropDownWidth = value
            End Set
        End Property

        Public Function IsItemInList(text As String) As Boolean
            Return FindStringExact(text) >= 0
        End Function

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinProgressBar

    Public Class UltraProgressBar
        Inherits ProgressBar

        Public Sub IncrementValue(amount As Integer)
            Value = Math.Max(Minimum, Math.Min(Maximum, Value + amount))
        End Sub
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinDataSource

    Public Class UltraDataColumn
        Public Sub New(key As String)
            Me.Key = key
        End Sub

        Public ReadOnly Property Key As String
    End Class

    Public Class UltraDataColumnsCollection
        Inherits List(Of UltraDataColumn)

        Public Overloads Sub AddRange(columns As Object())
            For Each c In columns
                Add(DirectCast(c, UltraDataColumn))
            Next
        End Sub
    End Class

    Public Class UltraDataBand
        Public ReadOnly Property Columns As New UltraDataColumnsCollection()
    End Class

    ''' <summary>An in-memory data source with the columns the designer defines (no rows until
    ''' added); a grid bound to it shows those columns.</summary>
    Public Class UltraDataSource
        Inherits Component
        Implements ISupportInitialize, IListSource

        Private m_table As DataTable

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property Band As New UltraDataBand()

        ''' <summary>The table behind the source, made from the band's columns on first use.</summary>
        Friend ReadOnly Property Table As DataTable
            Get
                If m_table Is Nothing Then
                    m_table = New DataTable("Band 0")
                    For Each c In Band.Columns
                        m_table.Columns.Add(c.Key)
                    Next
                End If
                Return m_table
            End Get
        End Property

        Public ReadOnly Property ContainsListCollection As Boolean Implements IListSource.ContainsListCollection
            Get
                Return False
            End Get
        End Property

        Public Function GetList() As IList Implements IListSource.GetList
            Return Table.DefaultView
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
